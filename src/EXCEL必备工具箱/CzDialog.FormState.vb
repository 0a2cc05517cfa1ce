Imports ExcelExport

Namespace EXCEL必备工具箱
Partial Public Class CzDialog
    Inherits System.Windows.Forms.Form

    '关闭状态

    Private Sub HandleFormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        _isClosing = True
    End Sub

    '表格部分

    '/// <summary>
    '/// 禁用部分操作入口
    '/// </summary>
    Private Sub SetControlsEnabled(Optional 禁用操作 As Boolean = False)
        TabControl1.Enabled = Not 禁用操作
        GroupBox1.Enabled = Not 禁用操作
        ' LinkLabel3 is the reverse of the others: it is visible only while everything else is
        ' locked, so it stays reachable during a task.
        LinkLabel3.Visible = 禁用操作
        StartupCheckBox.Enabled = Not 禁用操作
    End Sub

    Private Sub TabControlDrawItem(sender As Object, e As System.Windows.Forms.DrawItemEventArgs) Handles TabControl1.DrawItem
        AddinGlobals.DrawTabHeader(Me, TabControl1, e)
    End Sub

    Private Sub OnLoadCheckSetting(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        If _cachedSetting = False Then
            ' Saves the current tab under the same key that InitializeFormState reads, so the next
            ' session reopens on this tab.
            AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(142978), CStr(TabControl1.SelectedIndex))
        End If
    End Sub

    Private Sub InitializeFormState(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = AddinGlobals.GetFormIcon(Me)
        ' Val gives 0 for a stored value that is not numeric, so the first tab opens.
        TabControl1.SelectedIndex = CInt(Val(AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(142978))))
        ' Cleared only after the stored tab is applied.
        _cachedSetting = False
    End Sub

    Private Sub OnLinkClicked(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub OnHelpRequested(sender As Object, e As EventArgs) Handles Button2.Click
        AddinGlobals.ShowHelp(Me)
    End Sub

End Class
End Namespace
