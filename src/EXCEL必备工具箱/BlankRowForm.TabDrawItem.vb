Namespace EXCEL必备工具箱
Partial Public Class BlankRowForm
    Inherits System.Windows.Forms.Form

    Public WithEvents BC_BZL2_label1 As System.Windows.Forms.Label
    Friend WithEvents BC_BZL2_check As System.Windows.Forms.CheckBox

    Private Sub BC_BZL2_check_CheckedChanged(sender As Object, e As EventArgs)
        ' The flag stays True while the form loads, so nothing is reported until loading has set
        ' it to False.
        If _cachedState Then Exit Sub
        sandeg("当编辑时变成红色", TabControl1.SelectedTab.Text)
    End Sub

    Private Sub TabControl1_DrawItem(sender As Object, e As DrawItemEventArgs)
        ' Tab header painting is left entirely to the shared helper.
        ExcelExport.AddinGlobals.DrawTabHeader(Me, TabControl1, e)
    End Sub
End Class
End Namespace
