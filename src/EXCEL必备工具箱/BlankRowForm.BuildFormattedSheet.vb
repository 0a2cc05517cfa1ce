' Builds a new workbook holding a small formatted sample table, driven by the form's event-handler
' signature. Every cell address, label and formula text is fetched by key through
' ResourceStrings.StringTable.GetString or BoxInt, and only the numeric cell values are literal.
' Screen updating is switched off while the cells are filled and formatted. It is switched back on
' as the last step. If anything throws, the Catch hands control to AddinGlobals.RestoreExcelState
' instead.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class BlankRowForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Takes the standard sender/EventArgs pair so it can be wired to a control event. Neither
        ''' argument is read.
        ''' </summary>
        Private Sub BuildFormattedSheet(sender As Object, e As EventArgs)
            Dim sheet As Worksheet
            Try
                ' Switching screen updating off first stops Excel from repainting after each of
                ' the many single-cell writes below. It is restored only at the end of the Try, so
                ' an exception leaves that to the Catch.
                ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = False
                ExcelExport.AddinGlobals.ExcelApp.Workbooks.Add()
                ' Workbooks.Add makes the new workbook active, so ActiveSheet here is its first
                ' sheet rather than one in the user's workbook.
                sheet = CType(ExcelExport.AddinGlobals.ExcelApp.ActiveSheet, Worksheet)

                ' Header block: each Range address and each value comes from a keyed lookup, with
                ' nothing computed here.
                sheet.Range(ResourceStrings.StringTable.GetString(17648)).Value = ResourceStrings.StringTable.GetString(546904)
                sheet.Range(ResourceStrings.StringTable.GetString(17668)).Value = BoxInt(546922)
                sheet.Range(ResourceStrings.StringTable.GetString(17676)).Value = ResourceStrings.StringTable.GetString(546930)
                sheet.Range(ResourceStrings.StringTable.GetString(17752)).Value = BoxInt(546938)
                sheet.Range(BoxInt(17768)).Value = BoxInt(546946)
                sheet.Range(ResourceStrings.StringTable.GetString(17872)).Value = ResourceStrings.StringTable.GetString(546954)
                sheet.Range(ResourceStrings.StringTable.GetString(17880)).Value = BoxInt(546964)
                sheet.Range(BoxInt(17888)).Value = BoxInt(546954)
                sheet.Range(ResourceStrings.StringTable.GetString(17896)).Value = BoxInt(546964)
                sheet.Range(BoxInt(17904)).Value = ResourceStrings.StringTable.GetString(546954)
                sheet.Range(BoxInt(22216)).Value = ResourceStrings.StringTable.GetString(546964)
                ' Five data rows follow, each written in the same order. Each has a label, then
                ' four literal numbers (120, 10000, 95, 8800 in this first row), then two Formula
                ' cells. Because those two cells are set through Formula, Excel recalculates them
                ' from the numbers just written.
                sheet.Range(BoxInt(17960)).Value = ResourceStrings.StringTable.GetString(261618)
                sheet.Range(ResourceStrings.StringTable.GetString(17968)).Value = 120
                sheet.Range(BoxInt(17976)).Value = 10000
                sheet.Range(BoxInt(17984)).Value = 95
                sheet.Range(BoxInt(17992)).Value = 8800
                sheet.Range(ResourceStrings.StringTable.GetString(18000)).Formula = ResourceStrings.StringTable.GetString(546976)
                sheet.Range(ResourceStrings.StringTable.GetString(22230)).Formula = BoxInt(546992)
                sheet.Range(ResourceStrings.StringTable.GetString(18056)).Value = BoxInt(261608)
                sheet.Range(ResourceStrings.StringTable.GetString(18064)).Value = 134
                sheet.Range(ResourceStrings.StringTable.GetString(18072)).Value = 13000
                sheet.Range(ResourceStrings.StringTable.GetString(18080)).Value = 88
                sheet.Range(ResourceStrings.StringTable.GetString(18088)).Value = 7900
                sheet.Range(BoxInt(18096)).Formula = ResourceStrings.StringTable.GetString(547008)
                sheet.Range(ResourceStrings.StringTable.GetString(22244)).Formula = ResourceStrings.StringTable.GetString(547024)
                sheet.Range(ResourceStrings.StringTable.GetString(18152)).Value = ResourceStrings.StringTable.GetString(261598)
                sheet.Range(ResourceStrings.StringTable.GetString(18160)).Value = 150
                sheet.Range(ResourceStrings.StringTable.GetString(18168)).Value = 20000
                sheet.Range(ResourceStrings.StringTable.GetString(18176)).Value = 106
                sheet.Range(ResourceStrings.StringTable.GetString(22258)).Value = 12000
                sheet.Range(ResourceStrings.StringTable.GetString(18184)).Formula = BoxInt(547040)
                sheet.Range(ResourceStrings.StringTable.GetString(22266)).Formula = ResourceStrings.StringTable.GetString(547056)
                sheet.Range(ResourceStrings.StringTable.GetString(18240)).Value = ResourceStrings.StringTable.GetString(261628)
                sheet.Range(ResourceStrings.StringTable.GetString(18248)).Value = 170
                sheet.Range(ResourceStrings.StringTable.GetString(18256)).Value = 19000
                sheet.Range(ResourceStrings.StringTable.GetString(18264)).Value = 77
                sheet.Range(BoxInt(18272)).Value = 8900
                sheet.Range(ResourceStrings.StringTable.GetString(18280)).Formula = ResourceStrings.StringTable.GetString(547072)
                sheet.Range(BoxInt(22286)).Formula = BoxInt(547088)
                sheet.Range(ResourceStrings.StringTable.GetString(18336)).Value = BoxInt(261638)
                sheet.Range(ResourceStrings.StringTable.GetString(18344)).Value = 200
                sheet.Range(ResourceStrings.StringTable.GetString(18352)).Value = 30000
                sheet.Range(ResourceStrings.StringTable.GetString(32730)).Value = 125
                sheet.Range(BoxInt(22294)).Value = 15000
                sheet.Range(ResourceStrings.StringTable.GetString(18360)).Formula = ResourceStrings.StringTable.GetString(547104)
                sheet.Range(BoxInt(22308)).Formula = ResourceStrings.StringTable.GetString(547120)
                ' After the five data rows comes a label and then six Formula cells, so this row
                ' holds only computed values.
                sheet.Range(BoxInt(18416)).Value = ResourceStrings.StringTable.GetString(80126)
                sheet.Range(ResourceStrings.StringTable.GetString(18424)).Formula = ResourceStrings.StringTable.GetString(547136)
                sheet.Range(ResourceStrings.StringTable.GetString(18432)).Formula = BoxInt(547162)
                sheet.Range(ResourceStrings.StringTable.GetString(32756)).Formula = ResourceStrings.StringTable.GetString(547188)
                sheet.Range(ResourceStrings.StringTable.GetString(18440)).Formula = BoxInt(547214)
                sheet.Range(ResourceStrings.StringTable.GetString(18448)).Formula = ResourceStrings.StringTable.GetString(547240)
                sheet.Range(ResourceStrings.StringTable.GetString(22316)).Formula = ResourceStrings.StringTable.GetString(547266)
                ' Additional text cells whose addresses and contents are also looked up by key.
                sheet.Range(ResourceStrings.StringTable.GetString(18584)).Value = BoxInt(547292)
                sheet.Range(BoxInt(32880)).Value = BoxInt(547370)
                sheet.Range(ResourceStrings.StringTable.GetString(32942)).Value = ResourceStrings.StringTable.GetString(547398)
                sheet.Range(BoxInt(33000)).Value = ResourceStrings.StringTable.GetString(547424)
                sheet.Range(BoxInt(33050)).Value = BoxInt(547450)
                ' Merging keeps only the top-left cell's value, so any range merged here should
                ' have its text in its first cell.
                sheet.Range(ResourceStrings.StringTable.GetString(547504)).Merge()
                sheet.Range(BoxInt(547566)).Borders.LineStyle = XlLineStyle.xlContinuous
                ' Sets one height for every row on the sheet. The per-row calls below come after
                ' it, so they are not reset by this line.
                sheet.Rows.RowHeight = 20
                ' This is a late-bound assignment. CallByName with CallType.Let sets the property
                ' named by the lookup on row 1 to 28.
                CallByName(sheet.Rows(1), CStr(BoxInt(12486)), CallType.Let, 28)
                ' This is a two-step late-bound chain. The inner CallByName reads a named property
                ' of the first cell, and the outer one assigns 18 to a named property of that
                ' result.
                CallByName(CallByName(sheet.Cells(1), ResourceStrings.StringTable.GetString(90992), CallType.Get), ResourceStrings.StringTable.GetString(107158), CallType.Let, 18)
                ' Centres every cell on the sheet in one call rather than range by range.
                sheet.Cells.HorizontalAlignment = Excel.Constants.xlCenter
                ' Applies Excel.Constants.xlLeft through a named property on the rows selected by
                ' the lookup.
                CallByName(sheet.Rows(BoxInt(547580)), CStr(BoxInt(37132)), CallType.Let, Excel.Constants.xlLeft)
                ' ColorIndex picks an entry from the workbook's colour palette, here 19 and then
                ' 20 for the next range.
                sheet.Range(ResourceStrings.StringTable.GetString(547594)).Interior.ColorIndex = 19
                sheet.Range(ResourceStrings.StringTable.GetString(547608)).Interior.ColorIndex = 20
                ' Gridlines belong to the window, not the sheet, so this works on ActiveWindow.
                ' That is the window showing the new workbook.
                SetGridlinesVisible(ExcelExport.AddinGlobals.ExcelApp.ActiveWindow, False)
                ' Drops the local reference to the COM worksheet before screen updating is turned
                ' back on.
                sheet = Nothing
                ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
            Catch ex As Exception
                ' The exception is neither rethrown nor shown, so a failure part-way leaves
                ' whatever was already written in the new workbook.
                AddinGlobals.RestoreExcelState()
            End Try
        End Sub
    End Class
End Namespace
