Namespace EXCEL必备工具箱
Partial Public Class LinkColoredCellsForm
    Inherits System.Windows.Forms.Form

    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents C1 As System.Windows.Forms.CheckBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents L3 As System.Windows.Forms.Label
    Public WithEvents L2 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents L1 As System.Windows.Forms.Label
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents Button1 As System.Windows.Forms.Button

    Private _isClosing As Boolean

    Private Sub HandleFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        _isClosing = True
    End Sub

    ''' <summary>
    ''' Passing True locks the inputs and run buttons for a merge in progress and shows the progress
    ''' bar. The default False reverses both steps, so one call with no argument restores the form
    ''' after a run.
    ''' </summary>
    Private Sub SetControlsEnabled(Optional ByVal bl As Boolean = False)
        Me.Command1.Enabled = Not (bl)
        Frame2.Enabled = Not (bl)
        Me.Frame3.Enabled = Not (bl)
        Button1.Enabled = Not (bl)
        GroupBox6.Enabled = Not (bl)
        ProgressBar1.Visible = bl
        ' The status labels are cleared on both lock and unlock, so text from an earlier run never
        ' stays on screen.
        L1.Text = ""
        L2.Text = ""
        Me.L3.Text = ""
    End Sub

    Private Sub HandleHelpClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.Click
        MethodCaller.Bind(Me, MethodCaller.Close)
    End Sub

    Private Sub HandleRunClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        AppContext.AddinGlobals.CloseForm(Me)
    End Sub

    ''' <summary>
    ''' Both radio buttons raise this event, including the one being unchecked. Reading
    ''' RadioFold.Checked gives the same result whichever one fired.
    ''' </summary>
    Private Sub HandleFoldChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioFold.CheckedChanged, Radiofiles.CheckedChanged
        If RadioFold.Checked Then
            ' The sub-folder option only applies in folder mode. Disabling it keeps its checked
            ' state for when folder mode returns.
            Czml.Enabled = True
        Else
            Czml.Enabled = False
        End If
    End Sub

    Private Sub HandleLinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        MsgBox("账号：10000001  密码：<password>", MsgBoxStyle.Information, "".ToString)
    End Sub
End Class
End Namespace
