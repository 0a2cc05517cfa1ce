Namespace EXCEL必备工具箱
Partial Public Class PictureMatchForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents YC_Button2 As Button
    Friend WithEvents YC_ProgressBar1 As ProgressBar
    Friend WithEvents YC_Button3 As Button
    Friend WithEvents YC_TS As Label
    Friend WithEvents YC_Button4 As Button

    Dim _isLoading As Object = True
    Dim _isShuttingDown As Boolean

    Private Sub ShowStartupMessage(sender As Object, e As EventArgs)
        ' Skips saving while _isLoading is not False, so restoring the index during load does not
        ' overwrite the stored tab.
        If _isLoading = False Then
            ExcelExport.AddinGlobals.SaveSetting(CStr(GetResourceString(49254)), CStr(TabControl1.SelectedIndex))
        End If
    End Sub

    Private Sub TabControlDrawItem(sender As Object, e As DrawItemEventArgs)
        ExcelExport.AddinGlobals.DrawTabHeader(Me, TabControl1, e)
    End Sub

    Private Sub OnFormClosing(sender As Object, e As FormClosingEventArgs)
        Try
            _isShuttingDown = True
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

    ''' <summary>
    ''' Busy locks the DT_ controls and shows their progress bar. False restores them.
    ''' </summary>
    Private Sub SetControlsEnabled(Optional busy As Boolean = False)
        TabControl1.Enabled = Not busy
        DT_GroupBox1.Enabled = Not busy
        DT_GroupBox2.Enabled = Not busy
        DT_ProgressBar1.Visible = busy
        DT_Button1.Enabled = Not busy
    End Sub

    ''' <summary>
    ''' The same as SetControlsEnabled, but for the YC_ controls.
    ''' </summary>
    Private Sub SetAllControlsEnabled(Optional busy As Boolean = False)
        TabControl1.Enabled = Not busy
        YC_GroupBox1.Enabled = Not busy
        YC_GroupBox2.Enabled = Not busy
        YC_ProgressBar1.Visible = busy
        YC_Button1.Enabled = Not busy
    End Sub

    Private Sub InitializeForm(sender As Object, e As EventArgs)
        Me.Text = ExcelExport.AddinGlobals.GetFormTitle(Me)
        ' Val turns non-numeric text into 0, which selects the first tab. The key must stay the
        ' same as the one used when saving.
        TabControl1.SelectedIndex = CInt(Val(ExcelExport.AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(49254))))
        ' Cleared only after the saved index is restored, so later tab changes get stored.
        _isLoading = False
    End Sub

    Private Sub OnDefaultClick(sender As Object, e As EventArgs)
        Me.Dispose()
    End Sub

    Private Sub OnCancelClick(sender As Object, e As EventArgs)
        ExcelExport.AddinGlobals.CloseForm(Me)
    End Sub

End Class
End Namespace
