Option Strict Off
Option Explicit On

Namespace EXCEL必备工具箱
Partial Public Class SplitSheetForm
    Inherits System.Windows.Forms.Form

    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    Public WithEvents KS_GroupBox1 As System.Windows.Forms.GroupBox

    ''' <summary>
    ''' Records the selected tab at load, but only while _savedState still equals False.
    ''' </summary>
    Private Sub HandleFormLoad(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If _savedState = False Then
            ' The index is stored as text, so the third tab saves "2".
            SaveSettingValue("", CStr(TabControl1.SelectedIndex))
        End If
    End Sub

    Private Sub HandleFormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs)
        ' Only raises the flag; the close is not cancelled here.
        StateFlag = True
    End Sub

    ''' <summary>
    ''' With no argument this shows the option panels and hides the progress bar; with True it does
    ''' the reverse, so the two sets are not visible together.
    ''' </summary>
    Private Sub ApplyFrameVisibility(Optional working As Boolean = False)
        Frame1.Visible = Not working
        Frame2.Visible = Not working
        Frame3.Visible = Not working
        Frame4.Visible = Not working
        Frame6.Visible = Not working
        GroupBox1.Visible = Not working
        GroupBox2.Visible = Not working
        GetFrameProgressBar(Me).Visible = working
        Command1.Visible = Not working
    End Sub

    ''' <summary>
    ''' Same rule for the KS controls: the progress bar is visible exactly when the others are
    ''' hidden.
    ''' </summary>
    Private Sub ApplyKsVisibility(Optional working As Boolean = False)
        KS_GroupBox1.Visible = Not working
        KS_GroupBox2.Visible = Not working
        GetKsThirdBox(Me).Visible = Not working
        KS_GroupBox4.Visible = Not working
        GetKsFifthControl(Me).Visible = Not working
        KS_ProgressBar1.Visible = working
        GetKsLastControl(Me).Visible = Not working
    End Sub

    ''' <summary>
    ''' Same rule for the DY controls; while hidden, _executeButton cannot be clicked until this is
    ''' called again with False.
    ''' </summary>
    Private Sub ApplyDyVisibility(Optional working As Boolean = False)
        DY_GroupBox1.Visible = Not working
        DY_GroupBox2.Visible = Not working
        DY_GroupBox3.Visible = Not working
        DY_GroupBox4.Visible = Not working
        DY_ProgressBar1.Visible = working
        _executeButton.Visible = Not working
    End Sub
End Class
End Namespace
