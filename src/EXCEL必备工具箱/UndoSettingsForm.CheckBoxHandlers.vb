Namespace EXCEL必备工具箱
Partial Public Class UndoSettingsForm
    Inherits System.Windows.Forms.Form

    Public WithEvents bExit As System.Windows.Forms.Button
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Option1 As System.Windows.Forms.RadioButton
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents Option6 As System.Windows.Forms.RadioButton
    Public WithEvents Option3 As System.Windows.Forms.RadioButton
    Public WithEvents Button1 As System.Windows.Forms.Button
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label

    Private Sub OnHelpLinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        MsgBox("十二月已安装", MsgBoxStyle.Information, "EXCEL必备工具箱")
    End Sub

    ''' <summary>
    ''' Keeps cCOL usable only while cHBT is ticked. While _isBusy is set the current enabled state
    ''' is left untouched.
    ''' </summary>
    Private Sub UpdateComboEnabled(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cHBT.CheckedChanged
        If _isBusy Then Exit Sub
        If cHBT.Checked Then
            cCOL.Enabled = True
        Else
            cCOL.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Makes cROW usable only when cLBT is ticked. If the window is busy at that point, cROW keeps
    ''' whatever enabled state it already had.
    ''' </summary>
    Private Sub OnFormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cLBT.CheckedChanged
        If _isBusy Then Exit Sub
        If cLBT.Checked Then
            cROW.Enabled = True
        Else
            cROW.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Shows the same message and title as the help link.
    ''' </summary>
    Private Sub OnSupportLinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        MsgBox("十二月已安装", MsgBoxStyle.Information, "EXCEL必备工具箱")
    End Sub
End Class
End Namespace
