Namespace EXCEL必备工具箱
Partial Class CompareRangesForm
    Inherits System.Windows.Forms.Form

    Public WithEvents GroupBox2 As GroupBox
    Public WithEvents TysLabel As Label
    Public WithEvents HL_BJSbutton As Button
    Public WithEvents FirstLabel As Label
    Public WithEvents SecondLabel As Label
    Public WithEvents Label20 As Label
    Public WithEvents Label22 As Label
    Public WithEvents Label21 As Label
    Public WithEvents Label19 As Label
    ''' <summary>
    ''' Late-bound flag that decides whether tab changes are saved as a setting.
    ''' </summary>
    Private _cachedState As Object

    ''' <summary>
    ''' Saves the selected tab index as a string setting so the page can reopen on that tab, but
    ''' only while _cachedState compares equal to False.
    ''' </summary>
    Private Sub ShowWelcomeMessage(sender As Object, e As EventArgs)
        If _cachedState = False Then
            ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(611808), CStr(TabControl1.SelectedIndex))
        End If
    End Sub

    ''' <summary>
    ''' Windows Forms raises DrawItem only when the tab control's DrawMode is owner-drawn; header
    ''' painting is left to the shared helper.
    ''' </summary>
    Private Sub TabControl1_DrawItem(sender As Object, e As DrawItemEventArgs)
        ExcelExport.AddinGlobals.DrawTabHeader(Me, TabControl1, e)
    End Sub
End Class
End Namespace
