' Builds a new, formatted worksheet in the running Excel instance. It adds a workbook and fills
' cells with text, one number and formulas, then applies merges, sizes, fonts, fills and borders,
' and finally copies three formatted blocks to other places on the sheet. Every cell address and
' text comes from numeric lookups through GetText and StringTable.GetString, so the layout is held
' in those string resources rather than in this code. All work goes through the shared
' ExcelExport.AddinGlobals.ExcelApp object, with screen updating switched off during the build and
' switched back on whether the build succeeds or fails.
Imports ResourceStrings
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Public Class ColumnLayoutForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Has an event-handler signature, but sender and e are never read, so it behaves the same
    ''' whatever raises it.
    ''' </summary>
    Private Sub BuildFormattedWorkbook(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim sh As Excel.Worksheet
        Try
            ' Turning screen updating off avoids a redraw for each of the many writes below; both
            ' the success path and the Catch turn it back on.
            ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = False
            ExcelExport.AddinGlobals.ExcelApp.Workbooks.Add()
            ' Relies on Workbooks.Add making the new workbook active, so ActiveSheet is its first
            ' sheet; if the active sheet is not a Worksheet, CType throws and the Catch handles
            ' it.
            sh = CType(ExcelExport.AddinGlobals.ExcelApp.ActiveSheet, Excel.Worksheet)

            ' .Value stores literal content as it is, while .Formula (used every third write from
            ' here on) stores an expression that Excel evaluates on the sheet.
            sh.Range(GetText(32484)).Value = GetText(533898)
            sh.Range(GetText(17676)).Value = StringTable.GetString(263276)
            sh.Range(StringTable.GetString(17760)).Value = GetText(263284)
            sh.Range(StringTable.GetString(17776)).Value = StringTable.GetString(263292)
            sh.Range(GetText(17872)).Value = StringTable.GetString(533916)
            sh.Range(StringTable.GetString(17880)).Value = GetText(533924)
            sh.Range(GetText(17888)).Value = StringTable.GetString(533932)
            ' The same three texts, 533916, 533924 and 533932, are written again here and once
            ' more just below, so three groups of cells get identical labels.
            sh.Range(StringTable.GetString(17896)).Value = StringTable.GetString(533916)
            sh.Range(GetText(17904)).Value = StringTable.GetString(533924)
            sh.Range(StringTable.GetString(22216)).Value = StringTable.GetString(533932)
            sh.Range(StringTable.GetString(17912)).Value = StringTable.GetString(533916)
            sh.Range(StringTable.GetString(17920)).Value = GetText(533924)
            sh.Range(GetText(17928)).Value = GetText(533932)
            sh.Range(StringTable.GetString(17968)).Value = StringTable.GetString(533940)
            sh.Range(StringTable.GetString(17976)).Value = GetText(533950)
            ' The only literal in the block is stored as the number 100, not as text.
            sh.Range(StringTable.GetString(17984)).Value = 100
            sh.Range(StringTable.GetString(17992)).Value = StringTable.GetString(533960)
            sh.Range(StringTable.GetString(18000)).Value = StringTable.GetString(533950)
            sh.Range(GetText(22230)).Formula = StringTable.GetString(533970)
            sh.Range(GetText(18008)).Value = StringTable.GetString(533988)
            sh.Range(StringTable.GetString(18016)).Value = StringTable.GetString(533950)
            sh.Range(GetText(18024)).Formula = StringTable.GetString(533998)
            sh.Range(StringTable.GetString(18064)).Value = GetText(534018)
            sh.Range(StringTable.GetString(18072)).Value = StringTable.GetString(534028)
            sh.Range(GetText(18080)).Formula = StringTable.GetString(534038)
            sh.Range(StringTable.GetString(18088)).Value = GetText(534056)
            sh.Range(StringTable.GetString(18096)).Value = StringTable.GetString(534028)
            sh.Range(GetText(22244)).Formula = GetText(534066)
            sh.Range(StringTable.GetString(18104)).Value = StringTable.GetString(534084)
            sh.Range(GetText(18112)).Value = StringTable.GetString(534028)
            sh.Range(GetText(18120)).Formula = GetText(534094)
            sh.Range(GetText(18160)).Value = StringTable.GetString(534112)
            sh.Range(GetText(18168)).Value = StringTable.GetString(534122)
            sh.Range(GetText(18176)).Formula = StringTable.GetString(534132)
            sh.Range(GetText(22258)).Value = StringTable.GetString(534150)
            sh.Range(StringTable.GetString(18184)).Value = GetText(534122)
            sh.Range(GetText(22266)).Formula = GetText(534160)
            sh.Range(GetText(18192)).Value = GetText(534178)
            sh.Range(GetText(18200)).Value = GetText(534122)
            sh.Range(GetText(18208)).Formula = GetText(534188)
            sh.Range(StringTable.GetString(18248)).Value = StringTable.GetString(534206)
            sh.Range(GetText(18256)).Value = GetText(534216)
            sh.Range(StringTable.GetString(18264)).Formula = StringTable.GetString(534226)
            sh.Range(GetText(18272)).Value = GetText(534206)
            sh.Range(StringTable.GetString(18280)).Value = GetText(534216)
            sh.Range(GetText(22286)).Formula = StringTable.GetString(534244)
            sh.Range(StringTable.GetString(18288)).Value = GetText(534262)
            sh.Range(StringTable.GetString(18296)).Value = StringTable.GetString(534216)
            sh.Range(StringTable.GetString(18304)).Formula = StringTable.GetString(534272)
            sh.Range(StringTable.GetString(18344)).Value = GetText(534290)
            sh.Range(StringTable.GetString(18352)).Value = StringTable.GetString(534300)
            sh.Range(GetText(32730)).Formula = GetText(534310)
            sh.Range(StringTable.GetString(22294)).Value = GetText(534328)
            sh.Range(GetText(18360)).Value = StringTable.GetString(534300)
            sh.Range(GetText(22308)).Formula = GetText(534338)
            sh.Range(GetText(18368)).Value = GetText(534018)
            sh.Range(GetText(18376)).Value = GetText(534300)
            sh.Range(StringTable.GetString(18384)).Formula = StringTable.GetString(534356)
            sh.Range(StringTable.GetString(18440)).Value = StringTable.GetString(534374)
            sh.Range(GetText(18448)).Value = GetText(534386)
            sh.Range(StringTable.GetString(22316)).Formula = GetText(534396)
            sh.Range(GetText(22324)).Value = StringTable.GetString(534414)
            sh.Range(GetText(22334)).Value = StringTable.GetString(534424)
            sh.Range(StringTable.GetString(22344)).Formula = GetText(534434)
            sh.Range(GetText(17684)).Value = GetText(534452)
            sh.Range(GetText(32890)).Value = StringTable.GetString(534594)

            ' Merging runs after the values are written; a merged range shows only its upper-left
            ' cell's content, so the text for each merged block has to be in that cell.
            sh.Range(StringTable.GetString(534684)).Merge()
            sh.Range(GetText(113598)).Merge()
            sh.Range(GetText(534698)).Merge()
            sh.Range(StringTable.GetString(20450)).Merge()

            ' Sheet-wide defaults come first and the overrides for single rows follow; reversed,
            ' the sheet-wide settings would overwrite them. Here every row gets height 18, then a
            ' looked-up property of row 1 is set to 35 by late binding.
            sh.Rows.RowHeight = 18
            CallByName(sh.Rows(1), GetText(12486), CallType.Let, 35)
            sh.Columns.ColumnWidth = 9
            sh.Cells.Font.Size = 10
            ' Two late-bound steps: Get fetches a sub-object of row 1 by name, then Let sets a
            ' property of that object to 18, after all cells were set to font size 10.
            CallByName(CallByName(sh.Rows(1), GetText(90992), CallType.Get), StringTable.GetString(107158), CallType.Let, 18)
            sh.Cells.HorizontalAlignment = Excel.Constants.xlCenter
            ' All cells are centred first; a looked-up property of the rows named by 534712 is
            ' then set to xlLeft, and the next line sets a nested property on those rows to 11.
            CallByName(sh.Rows(GetText(534712)), StringTable.GetString(37132), CallType.Let, Excel.Constants.xlLeft)
            CallByName(CallByName(sh.Rows(StringTable.GetString(534712)), StringTable.GetString(45356), CallType.Get), GetText(78046), CallType.Let, 11)
            sh.Range(GetText(534726)).Font.Bold = True
            ' DisplayGridlines belongs to the window, so it affects the active window showing the
            ' new workbook.
            ExcelExport.AddinGlobals.ExcelApp.ActiveWindow.DisplayGridlines = False

            ' ColorIndex 24, 20 and 19 pick entries from the workbook's colour palette; these
            ' three ranges are also the sources of the copies further down.
            sh.Range(StringTable.GetString(534740)).Interior.ColorIndex = 24
            sh.Range(GetText(534756)).Interior.ColorIndex = 20
            sh.Range(StringTable.GetString(534772)).Interior.ColorIndex = 19

            ' Thin continuous lines go on every border of the range first; single edges are then
            ' raised to xlMedium.
            sh.Range(StringTable.GetString(534788)).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
            sh.Range(GetText(534788)).Borders(Excel.XlBordersIndex.xlEdgeLeft).Weight = Excel.XlBorderWeight.xlMedium
            sh.Range(GetText(534756)).Borders(Excel.XlBordersIndex.xlEdgeLeft).Weight = Excel.XlBorderWeight.xlMedium
            sh.Range(StringTable.GetString(534772)).Borders(Excel.XlBordersIndex.xlEdgeLeft).Weight = Excel.XlBorderWeight.xlMedium
            sh.Range(GetText(534788)).Borders(Excel.XlBordersIndex.xlEdgeTop).Weight = Excel.XlBorderWeight.xlMedium
            sh.Range(StringTable.GetString(534804)).Borders(Excel.XlBordersIndex.xlEdgeBottom).Weight = Excel.XlBorderWeight.xlMedium
            sh.Range(StringTable.GetString(534788)).Borders(Excel.XlBordersIndex.xlEdgeBottom).Weight = Excel.XlBorderWeight.xlMedium
            sh.Range(StringTable.GetString(534740)).Borders(Excel.XlBordersIndex.xlEdgeRight).Weight = Excel.XlBorderWeight.xlMedium
            sh.Range(StringTable.GetString(534818)).Borders(Excel.XlBordersIndex.xlEdgeRight).Weight = Excel.XlBorderWeight.xlMedium
            sh.Range(StringTable.GetString(534788)).Borders(Excel.XlBordersIndex.xlEdgeRight).Weight = Excel.XlBorderWeight.xlMedium

            ' Range.Copy with a destination brings formats as well as contents, so it must run
            ' after the fills and borders above for the copy to carry them.
            sh.Range(StringTable.GetString(534740)).Copy(sh.Range(StringTable.GetString(534834)))
            ' Assigning the source's Value replaces any formulas just copied with the source's
            ' current results, so the copy holds plain values in the same formatting.
            sh.Range(StringTable.GetString(534834)).Value = sh.Range(GetText(534740)).Value
            sh.Range(StringTable.GetString(534756)).Copy(sh.Range(StringTable.GetString(534852)))
            sh.Range(StringTable.GetString(534852)).Value = sh.Range(StringTable.GetString(534756)).Value
            sh.Range(StringTable.GetString(534772)).Copy(sh.Range(StringTable.GetString(534870)))
            sh.Range(StringTable.GetString(534870)).Value = sh.Range(StringTable.GetString(534772)).Value

            ' Calls a method, named by a looked-up string, on cell B3 (row 3, column 2) while
            ' screen updating is still off.
            CallByName(sh.Cells(3, 2), StringTable.GetString(13336), CallType.Method)
            ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
            ' Drops only the local reference; the new workbook stays open.
            sh = Nothing
        Catch ex As Exception
            ' After an error the partly built workbook is left open as it is; screen updating is
            ' restored before the message box shows the exception text.
            ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
End Namespace
