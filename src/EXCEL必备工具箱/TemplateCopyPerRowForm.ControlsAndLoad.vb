Option Explicit

Imports Microsoft.Office.Interop

Namespace EXCEL必备工具箱
Partial Public Class TemplateCopyPerRowForm
    Inherits System.Windows.Forms.Form

    Public WithEvents Option4 As System.Windows.Forms.RadioButton
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Option2 As System.Windows.Forms.RadioButton
    Public WithEvents Option1 As System.Windows.Forms.RadioButton
    Public WithEvents Option3 As System.Windows.Forms.RadioButton
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents VScroll2 As System.Windows.Forms.VScrollBar
    Public WithEvents VScroll1 As System.Windows.Forms.VScrollBar
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox

    Dim _isLoaded As Boolean

    ''' <summary>
    ''' Lets the user pick the file to repair, shows its path, and stores both the folder and the
    ''' full path for next time.
    ''' </summary>
    Private Sub OnLinkLabelClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        On Error GoTo errline
        Dim a, b As String
        Dim appopen As OpenFileDialog
        a = ""
        appopen = New OpenFileDialog()
        b = ExcelExport.AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(17186))
        ' A saved folder that no longer exists is skipped, so the picker opens at its default
        ' location.
        If My.Computer.FileSystem.DirectoryExists(b) Then appopen.InitialDirectory = b
        appopen.Filter = "所有文件|*.*"
        appopen.Title = "文件修复"
        ' The form is hidden while the picker is open, so both the cancel path and the success
        ' path must show it again.
        Me.Hide()
        If appopen.ShowDialog() = Windows.Forms.DialogResult.OK Then
            a = appopen.FileName
        Else
            Me.Show()
            Exit Sub
        End If
        TextWB.Text = a
        ' Stored under the same key read above, so the next picker opens in this file's folder.
        ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(17186), ExcelExport.AddinGlobals.GetParentPath(a))
        ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(514148), a)
        RadioButton2.Checked = True
        Me.Show()
        Exit Sub
errline:
        ExcelExport.AddinGlobals.ReportError()
    End Sub

    Private Sub OnFormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error GoTo errline
        ' RadioButton2 is preselected only while _isLoaded is False.
        If _isLoaded = False Then
            RadioButton2.Checked = True
        End If
        Exit Sub
errline:
    End Sub
End Class
End Namespace
