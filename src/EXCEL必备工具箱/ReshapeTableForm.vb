Imports ExcelExport

Namespace EXCEL必备工具箱
Partial Public Class ReshapeTableForm
    Inherits System.Windows.Forms.Form

    Private Sub ReshapeTableForm_Load(sender As Object, e As EventArgs)
        Me.Text = AddinGlobals.GetFormTitle(Me)
        ' Val gives 0 for an empty or non-numeric saved value, so the first tab opens then. The
        ' same key is used when the tab is saved in OnConfirmClick.
        TabControl1.SelectedIndex = CInt(Val(AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(112222))))
        _activeWorkbook = False
    End Sub

    Private Sub OnTabDrawItem(sender As Object, e As System.Windows.Forms.DrawItemEventArgs)
        Call AddinGlobals.DrawTabHeader(Me, Me.TabControl1, e)
    End Sub

    Private Sub OnConfirmClick(sender As Object, e As EventArgs)
        ' The tab index is saved only while this flag is still False, as Load leaves it.
        If _activeWorkbook = False Then
            AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(112222), CStr(TabControl1.SelectedIndex))
        End If
    End Sub

    Private Sub OnHelpClick(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub ApplyFormStyle(sender As Object, e As EventArgs)
        Call AddinGlobals.InitializeForm(Me)
    End Sub
End Class
End Namespace
