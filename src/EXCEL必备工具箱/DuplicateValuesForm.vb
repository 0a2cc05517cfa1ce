Namespace EXCEL必备工具箱
Partial Public Class DuplicateValuesForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents ZY_comRowCol As ComboBox
    Friend WithEvents ZY_firstCFZ As CheckBox
    Friend WithEvents CfzBsCheckBox As CheckBox
    Friend WithEvents ZY_CFZclear As CheckBox

    Dim _isDone As Boolean
    Dim _isClosing As Boolean

    Private Sub MarkClosing(sender As Object, e As FormClosingEventArgs)
        _isClosing = True
    End Sub
    ''' <summary>
    ''' Passing True marks a job as running: it disables the option frames and the start button and
    ''' shows the progress bar. The default False reverses all of this.
    ''' </summary>
    Private Sub SetControlsEnabled(Optional x As Boolean = False)
        Frame1.Enabled = Not x : Frame2.Enabled = Not x : ProgressBar1.Visible = x : Button1.Enabled = Not x
    End Sub
    ''' <summary>
    ''' Same busy/idle switch as SetControlsEnabled, applied to the five ZY groups, their progress
    ''' bar and button.
    ''' </summary>
    Private Sub SetGroupsEnabled(Optional x As Boolean = False)
        ZY_GroupBox1.Enabled = Not x : ZY_GroupBox2.Enabled = Not x : ZY_GroupBox3.Enabled = Not x : ZY_GroupBox4.Enabled = Not x : ZY_GroupBox5.Enabled = Not x : ZY_ProgressBar1.Visible = x : ZY_Button1.Enabled = Not x
    End Sub
    Private Sub DrawTabItem(sender As Object, e As DrawItemEventArgs)
        ExcelExport.AddinGlobals.DrawTabHeader(Me, ResultTabs, e)
    End Sub

    Private Sub ShowStartupMessage(sender As Object, e As EventArgs)
        ' Once _isDone is set, tab changes are no longer saved.
        If _isDone Then Exit Sub
        ' Saves the tab index as text, so reading it back needs a numeric conversion.
        ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(529628), CStr(ResultTabs.SelectedIndex))
    End Sub

End Class
End Namespace
