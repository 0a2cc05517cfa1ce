' Manages a dialog's option controls and its link to an owning BatchCellToolsForm. Instance stores
' that form, and HandleOkClick later either shows or closes it. SetControlsEnabled switches
' between busy and idle states. The two option handlers change Check1's caption from the string
' table unless _suppressCheck is set, and OnFormLoad clears that flag. Command2 hides this form
' rather than closing it.
Imports iTextSharp.xmp
Imports System.Security.Cryptography
Imports System.Text
Imports iTextSharp.text.html
Imports iTextSharp.text.pdf
Imports Newtonsoft.Json
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Namespace EXCEL必备工具箱
Partial Public Class DeleteBlankLinesForm
    Inherits System.Windows.Forms.Form

    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents FW3 As System.Windows.Forms.RadioButton
    Public WithEvents FW2 As System.Windows.Forms.RadioButton
    Public WithEvents FW1 As System.Windows.Forms.RadioButton
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Option2 As System.Windows.Forms.RadioButton
    Public WithEvents FW4 As System.Windows.Forms.RadioButton

    Private _plForm As BatchCellToolsForm
    ''' <summary>
    ''' When True, both option handlers return early and leave Check1's caption unchanged.
    ''' OnFormLoad resets it to False.
    ''' </summary>
    Private _suppressCheck As Boolean
    ''' <summary>
    ''' Set once the form begins closing; no code here clears it again.
    ''' </summary>
    Private _isClosing As Boolean

    Private Sub HandleFormClosing(sender As Object, e As FormClosingEventArgs)
        _isClosing = True
    End Sub


    ''' <summary>
    ''' Enable=True means busy: the frames and Command1 are disabled and the progress bar is shown.
    ''' The default False restores input and hides the bar.
    ''' </summary>
    Private Sub SetControlsEnabled(Optional ByVal Enable As Boolean = False)
        Frame1.Enabled = Not Enable
        Frame2.Enabled = Not Enable
        Frame3.Enabled = Not Enable
        ProgressBar1.Visible = Enable
        Command1.Enabled = Not Enable
    End Sub

    ''' <summary>
    ''' Must run before HandleOkClick, which dereferences _plForm without a null check. Returns no
    ''' value.
    ''' </summary>
    Public Function Instance(ByRef Frm As BatchCellToolsForm)
        _plForm = Frm

    End Function


    Private Sub OnFormLoad(sender As Object, e As EventArgs)
        Me.Icon = AppContext.ErrorReporter.GetFormIcon(Me)
        _suppressCheck = False

    End Sub

    Private Sub HandleCommand2Click(sender As Object, e As EventArgs) Handles Command2.Click
        ' Hiding keeps the instance and its control state for reuse.
        Me.Hide()
    End Sub

    Private Sub HandleOkClick(sender As Object, e As EventArgs)
        ' The owning form's chk_PLnotClosing decides whether that form is shown again or closed.
        If _plForm.chk_PLnotClosing.Checked Then
            _plForm.Show()
        Else
            _plForm.Close()
        End If
    End Sub

    Private Sub HandleOption1Click(sender As Object, e As EventArgs) Handles Option1.CheckedChanged
        If _suppressCheck Then
            Exit Sub
        End If

        ' The property named by string 10196 is read late-bound from the sender and converted with
        ' CBool. Only a True result changes the caption.
        If CBool(CallByName(sender, ResourceStrings.StringTable.GetString(10196), CallType.Get)) Then
            Check1.Text = ResourceStrings.StringTable.GetString(663204)
        End If
    End Sub

    Private Sub HandleOption2Click(sender As Object, e As EventArgs) Handles Option2.CheckedChanged
        If Not _suppressCheck Then
            If CBool(CallByName(sender, ResourceStrings.StringTable.GetString(10196), CallType.Get)) Then
                Check1.Text = ResourceStrings.StringTable.GetString(663416)
            End If
        End If
    End Sub
End Class
End Namespace
