' Builds a formatted sample table in a new Excel workbook when a link on the form is clicked. The
' handler adds a workbook and writes text, looked up by numeric keys through GetText or
' ResourceStrings.StringTable.GetString, plus integer values into cells whose addresses come from
' the same lookups. It then sets row height, borders, alignment and fonts, fills a range with a
' color index, selects a cell and hides gridlines. Screen updating is switched off for the bulk
' writes and back on before the final selection. Any exception is passed to
' AddinGlobals.RestoreExcelState.
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop

Namespace EXCEL必备工具箱
Partial Public Class CellLocatorForm
    Inherits Form

    Private Sub FormatActiveSheet(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Try
            ' Workbooks.Add makes the new workbook active, so the ActiveSheet read on the next
            ' line is that workbook's sheet rather than whatever sheet the user had open.
            ExcelExport.AddinGlobals.ExcelApp.Workbooks.Add()
            Dim sheet As Excel.Worksheet = CType(ExcelExport.AddinGlobals.ExcelApp.ActiveSheet, Excel.Worksheet)
            ' Screen updating goes off only after the sheet is captured, so the many single-cell
            ' writes below are not redrawn one by one.
            ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = False
            ' This cell, keyed by 32484, is made bold further down, so changing its key here also
            ' requires changing it there.
            sheet.Range(GetText(32484)).Value = ResourceStrings.StringTable.GetString(539098)
            sheet.Range(GetText(17668)).Value = GetText(47480)
            sheet.Range(GetText(17676)).Value = ResourceStrings.StringTable.GetString(32492)
            sheet.Range(GetText(11032)).Value = GetText(32500)
            sheet.Range(GetText(17752)).Value = ResourceStrings.StringTable.GetString(47488)
            sheet.Range(ResourceStrings.StringTable.GetString(17768)).Value = GetText(539120)
            ' From here most records take four cells: a label looked up by 26796 or 47770, a
            ' distinct description text, a label looked up by 32640 or 32596, and a literal
            ' integer such as 28.
            sheet.Range(ResourceStrings.StringTable.GetString(17864)).Value = ResourceStrings.StringTable.GetString(26796)
            sheet.Range(ResourceStrings.StringTable.GetString(17872)).Value = ResourceStrings.StringTable.GetString(539174)
            sheet.Range(ResourceStrings.StringTable.GetString(17880)).Value = GetText(32640)
            sheet.Range(GetText(17888)).Value = 28
            sheet.Range(GetText(17904)).Value = GetText(539184)
            sheet.Range(GetText(17960)).Value = GetText(26796)
            sheet.Range(ResourceStrings.StringTable.GetString(17968)).Value = ResourceStrings.StringTable.GetString(539218)
            sheet.Range(ResourceStrings.StringTable.GetString(17976)).Value = ResourceStrings.StringTable.GetString(32596)
            sheet.Range(ResourceStrings.StringTable.GetString(17984)).Value = 31
            sheet.Range(GetText(18056)).Value = GetText(26796)
            sheet.Range(GetText(18064)).Value = GetText(539228)
            sheet.Range(GetText(18072)).Value = ResourceStrings.StringTable.GetString(32640)
            sheet.Range(ResourceStrings.StringTable.GetString(18080)).Value = 29
            sheet.Range(ResourceStrings.StringTable.GetString(18152)).Value = GetText(26796)
            sheet.Range(ResourceStrings.StringTable.GetString(18160)).Value = GetText(539238)
            sheet.Range(ResourceStrings.StringTable.GetString(18168)).Value = ResourceStrings.StringTable.GetString(32596)
            sheet.Range(ResourceStrings.StringTable.GetString(18176)).Value = 32
            sheet.Range(GetText(18240)).Value = ResourceStrings.StringTable.GetString(26796)
            sheet.Range(ResourceStrings.StringTable.GetString(18248)).Value = GetText(539248)
            sheet.Range(ResourceStrings.StringTable.GetString(18256)).Value = ResourceStrings.StringTable.GetString(32596)
            sheet.Range(ResourceStrings.StringTable.GetString(18264)).Value = 35
            sheet.Range(ResourceStrings.StringTable.GetString(18336)).Value = GetText(47770)
            sheet.Range(ResourceStrings.StringTable.GetString(18344)).Value = GetText(539258)
            sheet.Range(ResourceStrings.StringTable.GetString(18352)).Value = GetText(32640)
            sheet.Range(ResourceStrings.StringTable.GetString(32730)).Value = 25
            sheet.Range(GetText(18416)).Value = ResourceStrings.StringTable.GetString(47770)
            sheet.Range(ResourceStrings.StringTable.GetString(18424)).Value = ResourceStrings.StringTable.GetString(539268)
            sheet.Range(ResourceStrings.StringTable.GetString(18432)).Value = ResourceStrings.StringTable.GetString(32640)
            sheet.Range(ResourceStrings.StringTable.GetString(32756)).Value = 38
            sheet.Range(ResourceStrings.StringTable.GetString(18504)).Value = ResourceStrings.StringTable.GetString(47770)
            sheet.Range(GetText(32772)).Value = ResourceStrings.StringTable.GetString(539278)
            sheet.Range(ResourceStrings.StringTable.GetString(18514)).Value = ResourceStrings.StringTable.GetString(32640)
            sheet.Range(ResourceStrings.StringTable.GetString(32792)).Value = 43
            sheet.Range(GetText(18584)).Value = GetText(47770)
            sheet.Range(ResourceStrings.StringTable.GetString(18594)).Value = ResourceStrings.StringTable.GetString(539288)
            sheet.Range(ResourceStrings.StringTable.GetString(32810)).Value = GetText(32596)
            sheet.Range(GetText(32820)).Value = 27
            sheet.Range(ResourceStrings.StringTable.GetString(32830)).Value = GetText(47770)
            sheet.Range(ResourceStrings.StringTable.GetString(17684)).Value = ResourceStrings.StringTable.GetString(539298)
            sheet.Range(GetText(32850)).Value = GetText(32596)
            sheet.Range(GetText(32860)).Value = 33
            ' RowHeight is in points and applies to every row of the sheet, not just the filled
            ' ones.
            sheet.Rows.RowHeight = 24
            ' Key 539308 selects the range for both the continuous borders and the centering on
            ' the next line; both lookups must resolve to the same address for the two formats to
            ' line up.
            sheet.Range(ResourceStrings.StringTable.GetString(539308)).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
            sheet.Range(GetText(539308)).HorizontalAlignment = XlConstants.xlCenter
            sheet.Range(GetText(32484)).Font.Bold = True
            sheet.Range(GetText(539324)).Font.Color = -16776961
            ' Characters(1, 1) recolors only the first character of the cell text. The same color
            ' value is used for the whole range above, and these four calls reuse the address keys
            ' of four description cells.
            sheet.Range(ResourceStrings.StringTable.GetString(17968)).Characters(1, 1).Font.Color = -16776961
            sheet.Range(ResourceStrings.StringTable.GetString(18160)).Characters(1, 1).Font.Color = -16776961
            sheet.Range(ResourceStrings.StringTable.GetString(32772)).Characters(1, 1).Font.Color = -16776961
            sheet.Range(ResourceStrings.StringTable.GetString(18594)).Characters(1, 1).Font.Color = -16776961
            ' ColorIndex refers to a slot in the workbook palette, not to an RGB value.
            sheet.Range(GetText(539372)).Interior.ColorIndex = 17
            ' Screen updating is restored before selecting the cell and hiding gridlines, so the
            ' user sees the finished sheet.
            ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
            sheet.Range(ResourceStrings.StringTable.GetString(539398)).Select()
            ' DisplayGridlines belongs to the active window, so this must run while the new
            ' workbook is still the active one.
            ExcelExport.AddinGlobals.ExcelApp.ActiveWindow.DisplayGridlines = False
        Catch ex As Exception
            ' The exception is not rethrown, so a failed build ends silently after
            ' RestoreExcelState runs. The partly written workbook is left open.
            ExcelExport.AddinGlobals.RestoreExcelState()
        End Try
    End Sub
End Class
End Namespace
