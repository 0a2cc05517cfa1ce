' Event handlers for the form's tab control: one stores the selected tab index as a setting, one
' hands tab header drawing to a shared helper.
Namespace EXCEL必备工具箱
Partial Public Class MergeForm
    Inherits System.Windows.Forms.Form

    Public WithEvents PlaceholderQzfzCheck As System.Windows.Forms.CheckBox

    Private Sub OnTabHintShown(sender As Object, e As EventArgs)
        ' The index is saved only while _hintShown is False.
        If Not _hintShown Then
            ' The zero-based index is stored as text, so the third tab is saved as "2".
            ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(660998), CStr(TabControl1.SelectedIndex))
        End If
    End Sub

    Private Sub DrawTabItem(sender As Object, e As DrawItemEventArgs)
        ExcelExport.AddinGlobals.DrawTabHeader(Me, TabControl1, e)
    End Sub

    Private Sub OnHelpClicked(sender As Object, e As EventArgs)
        MethodCaller.Bind(Me, MethodCaller.Close)
    End Sub

End Class
End Namespace
