Namespace EXCEL必备工具箱
Partial Public Class ImportPicturesForm
    Inherits System.Windows.Forms.Form

    Public WithEvents DRTP_OptionDX As RadioButton

    ''' <summary>
    ''' Closing the form sets _isBusy to True and hides ProgressBar2. Nothing shown here clears
    ''' _isBusy again.
    ''' </summary>
    Private Sub HandleFormClosing(sender As Object, e As FormClosingEventArgs)
        _isBusy = True
        ProgressBar2.Visible = False
    End Sub

    ''' <summary>
    ''' Passing True locks the option groups and Command1 and shows ProgressBar1. The default False
    ''' reverses every one of these, so a bare call restores the idle state.
    ''' </summary>
    Private Sub SetControlsEnabled(Optional ByVal action As Boolean = False)
        GetGroupBox1(Me).Enabled = Not action
        GetGroupBox2(Me).Enabled = Not action
        GetOptionsFrame(Me).Enabled = Not action
        grpFW.Enabled = Not action
        grpTPWJJ.Enabled = Not action
        ' This is the inverse of the other lines, so the bar is visible only while the controls
        ' are locked.
        ProgressBar1.Visible = action
        GetCommand1(Me).Enabled = Not action
    End Sub
End Class
End Namespace
