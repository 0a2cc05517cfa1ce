' Builds a new workbook whose active sheet is filled with fixed text and numbers from the resource
' string table and then formatted; the other handlers show help, close the form through
' MethodCaller, keep a check control and a group's enabled state in step, or show an information
' message. Apart from the form's controls reached through GetJghCTc and GetJghGrp1, the only
' shared state is _cachedState, which only ToggleEnabled reads. No handler calls another, so they
' can be wired to events in any order.
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Public Class BlankRowForm
    Inherits Form

    Private Sub BuildWorkbook(ByVal a As Object, ByVal b As EventArgs)
        Try
            ' Screen updating is turned off before any cell is written so Excel does not redraw
            ' after each write. It is turned back on at the end only when every step succeeds; on
            ' an exception, the catch hands recovery to AddinGlobals.RestoreExcelState instead.
            ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = False
            ExcelExport.AddinGlobals.ExcelApp.Workbooks.Add()
            ' Workbooks.Add makes the new workbook active, so ActiveSheet is its sheet here; all
            ' the writes below rely on this order.
            Dim rgg As Excel.Worksheet = ExcelExport.AddinGlobals.ExcelApp.ActiveSheet
            ' Cell addresses and values are looked up by number in the string table, though some
            ' writes pass BoxInt numbers directly as the address or the value.
            rgg.Range(ResourceStrings.StringTable.GetString(17648)).Value = ResourceStrings.StringTable.GetString(544742)
            rgg.Range(ResourceStrings.StringTable.GetString(17668)).Value = ResourceStrings.StringTable.GetString(544764)
            rgg.Range(ResourceStrings.StringTable.GetString(17864)).Value = ResourceStrings.StringTable.GetString(544774)
            rgg.Range(ResourceStrings.StringTable.GetString(17960)).Value = BoxInt(544784)
            rgg.Range(BoxInt(18152)).Value = ResourceStrings.StringTable.GetString(544794)
            rgg.Range(ResourceStrings.StringTable.GetString(18240)).Value = BoxInt(544764)
            rgg.Range(ResourceStrings.StringTable.GetString(18336)).Value = BoxInt(544924)
            rgg.Range(ResourceStrings.StringTable.GetString(18416)).Value = ResourceStrings.StringTable.GetString(544934)
            rgg.Range(ResourceStrings.StringTable.GetString(18504)).Value = BoxInt(544944)
            rgg.Range(ResourceStrings.StringTable.GetString(18584)).Value = BoxInt(544774)
            rgg.Range(ResourceStrings.StringTable.GetString(32830)).Value = ResourceStrings.StringTable.GetString(544954)
            rgg.Range(BoxInt(32880)).Value = ResourceStrings.StringTable.GetString(544964)
            rgg.Range(BoxInt(32942)).Value = ResourceStrings.StringTable.GetString(544974)
            rgg.Range(ResourceStrings.StringTable.GetString(33000)).Value = BoxInt(544784)
            rgg.Range(ResourceStrings.StringTable.GetString(33050)).Value = ResourceStrings.StringTable.GetString(544984)
            rgg.Range(BoxInt(33106)).Value = ResourceStrings.StringTable.GetString(544994)
            rgg.Range(ResourceStrings.StringTable.GetString(33164)).Value = BoxInt(545004)
            rgg.Range(BoxInt(33284)).Value = BoxInt(45160)
            rgg.Range(ResourceStrings.StringTable.GetString(33342)).Value = ResourceStrings.StringTable.GetString(545014)
            rgg.Range(BoxInt(33392)).Value = BoxInt(545088)
            ' Formatting comes after all the content writes; BoxInt(17648) uses the same number as
            ' the first cell address above.
            rgg.Range(ResourceStrings.StringTable.GetString(545158)).Font.Bold = True
            rgg.Range(ResourceStrings.StringTable.GetString(545182)).Interior.ColorIndex = 19
            rgg.Range(BoxInt(17648)).Font.Color = -16776961
            rgg.Range(ResourceStrings.StringTable.GetString(545230)).Font.Color = -6279056
            ExcelExport.AddinGlobals.ExcelApp.ActiveWindow.DisplayGridlines = False
            ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
        Catch ex As Exception
            AddinGlobals.RestoreExcelState()
        End Try
    End Sub

    Private Sub OnRefreshClick(ByVal a As Object, ByVal b As EventArgs)
        ExcelExport.AddinGlobals.ShowHelp(Me)
    End Sub

    Private Sub ApplyLayout(ByVal a As Object, ByVal b As EventArgs)
        ' Closes the form through MethodCaller; ResetLayout does the same.
        MethodCaller.Bind(Me, MethodCaller.Close)
    End Sub

    Private Sub ToggleEnabled(ByVal a As Object, ByVal b As EventArgs)
        ' The check is set only while _cachedState is False; otherwise this handler changes
        ' nothing.
        If _cachedState = False Then
            BooleanSetter.Bind(GetJghCTc(Me), True, BooleanSetter.Checked)
        End If
    End Sub

    Private Sub SyncStatus(ByVal a As Object, ByVal b As EventArgs)
        ' Mirrors the check state: checked enables the group, unchecked disables it.
        If ControlStateReader.GetChecked(GetJghCTc(Me), ControlStateReader.Checked) Then
            BooleanSetter.Bind(JGH_Grp1, True, BooleanSetter.Enabled)
        Else
            BooleanSetter.Bind(GetJghGrp1(Me), False, BooleanSetter.Enabled)
        End If
    End Sub

    Private Sub ShowInfoMessage(ByVal a As Object, ByVal b As EventArgs)
        ' The message body is a boxed number, while the title comes from the string table.
        MsgBox(BoxInt(545318), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
    End Sub

    Private Sub OnReloadClick(ByVal a As Object, ByVal b As EventArgs)
        ExcelExport.AddinGlobals.ShowHelp(Me)
    End Sub

    Private Sub ResetLayout(ByVal a As Object, ByVal b As EventArgs)
        MethodCaller.Bind(Me, MethodCaller.Close)
    End Sub
End Class
End Namespace
