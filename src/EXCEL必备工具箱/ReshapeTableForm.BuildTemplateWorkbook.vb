Namespace EXCEL必备工具箱
Partial Public Class ReshapeTableForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a template in a new workbook: fills fixed cells on its first sheet, sets every row to
    ''' one height, hides gridlines, then borders and centres one range and shades another.
    ''' </summary>
    Private Sub FormatWorkbookClick(sender As Object, e As EventArgs)
        Try
            ' Workbooks.Add makes the new workbook active, so ActiveSheet here is its first sheet.
            ' The later ActiveWindow call depends on that workbook still being active.
            Dim sheet As Microsoft.Office.Interop.Excel.Worksheet = ExcelHost.AddinGlobals.ExcelApp.Workbooks.Add.ActiveSheet
            ' Turned off only after the workbook exists, so the many single-cell calls below are
            ' not redrawn one at a time.
            ExcelHost.AddinGlobals.ExcelApp.ScreenUpdating = False
            With sheet
                ' Each call invokes, by name, the member whose name comes from string-table entry
                ' 21678 on the cell, with one argument. Binding is late, so a bad name or argument
                ' fails only at run time. That jumps to the Catch and leaves the cells written so
                ' far in place.
                CallByName(.Cells(1, 1), ResourceStrings.StringTable.GetString(21678), CallType.Method, ResourceStrings.StringTable.GetString(112654))
                CallByName(.Cells(1, 2), DirectCast(GetResourceByIndex(21678), String), CallType.Method, ResourceStrings.StringTable.GetString(112662))
                CallByName(.Cells(1, 5), ResourceStrings.StringTable.GetString(21678), CallType.Method, GetResourceByIndex(112670))
                ' Integer literals are passed as numbers rather than looked up. This keeps these
                ' cells numeric, unlike the resource-text cells beside them.
                CallByName(.Cells(2, 1), ResourceStrings.StringTable.GetString(21678), CallType.Method, 1)
                CallByName(.Cells(2, 2), DirectCast(GetResourceByIndex(21678), String), CallType.Method, ResourceStrings.StringTable.GetString(112732))
                CallByName(.Cells(2, 5), DirectCast(GetResourceByIndex(21678), String), CallType.Method, ResourceStrings.StringTable.GetString(112746))
                CallByName(.Cells(3, 1), ResourceStrings.StringTable.GetString(21678), CallType.Method, 1)
                CallByName(.Cells(3, 2), ResourceStrings.StringTable.GetString(21678), CallType.Method, GetResourceByIndex(112764))
                CallByName(.Cells(3, 5), ResourceStrings.StringTable.GetString(21678), CallType.Method, 1)
                CallByName(.Cells(3, 6), DirectCast(GetResourceByIndex(21678), String), CallType.Method, ResourceStrings.StringTable.GetString(112732))
                CallByName(.Cells(3, 7), ResourceStrings.StringTable.GetString(21678), CallType.Method, GetResourceByIndex(112764))
                CallByName(.Cells(3, 8), ResourceStrings.StringTable.GetString(21678), CallType.Method, ResourceStrings.StringTable.GetString(112778))
                CallByName(.Cells(3, 9), DirectCast(GetResourceByIndex(21678), String), CallType.Method, GetResourceByIndex(112792))
                CallByName(.Cells(3, 10), DirectCast(GetResourceByIndex(21678), String), CallType.Method, ResourceStrings.StringTable.GetString(112806))
                CallByName(.Cells(3, 11), ResourceStrings.StringTable.GetString(21678), CallType.Method, GetResourceByIndex(112820))
                CallByName(.Cells(3, 12), DirectCast(GetResourceByIndex(21678), String), CallType.Method, ResourceStrings.StringTable.GetString(112834))
                CallByName(.Cells(4, 1), DirectCast(GetResourceByIndex(21678), String), CallType.Method, 1)
                CallByName(.Cells(4, 2), ResourceStrings.StringTable.GetString(21678), CallType.Method, GetResourceByIndex(112778))
                CallByName(.Cells(4, 5), ResourceStrings.StringTable.GetString(21678), CallType.Method, 2)
                CallByName(.Cells(4, 6), DirectCast(GetResourceByIndex(21678), String), CallType.Method, ResourceStrings.StringTable.GetString(112848))
                CallByName(.Cells(4, 7), DirectCast(GetResourceByIndex(21678), String), CallType.Method, GetResourceByIndex(112862))
                CallByName(.Cells(5, 1), ResourceStrings.StringTable.GetString(21678), CallType.Method, 2)
                CallByName(.Cells(5, 2), ResourceStrings.StringTable.GetString(21678), CallType.Method, GetResourceByIndex(112848))
                CallByName(.Cells(5, 5), ResourceStrings.StringTable.GetString(21678), CallType.Method, 3)
                CallByName(.Cells(5, 6), ResourceStrings.StringTable.GetString(21678), CallType.Method, ResourceStrings.StringTable.GetString(112876))
                CallByName(.Cells(5, 7), ResourceStrings.StringTable.GetString(21678), CallType.Method, GetResourceByIndex(112890))
                CallByName(.Cells(5, 8), ResourceStrings.StringTable.GetString(21678), CallType.Method, GetResourceByIndex(112904))
                CallByName(.Cells(5, 9), DirectCast(GetResourceByIndex(21678), String), CallType.Method, ResourceStrings.StringTable.GetString(112918))
                CallByName(.Cells(6, 1), ResourceStrings.StringTable.GetString(21678), CallType.Method, 2)
                CallByName(.Cells(6, 2), ResourceStrings.StringTable.GetString(21678), CallType.Method, GetResourceByIndex(112862))
                CallByName(.Cells(7, 1), ResourceStrings.StringTable.GetString(21678), CallType.Method, 3)
                CallByName(.Cells(7, 2), ResourceStrings.StringTable.GetString(21678), CallType.Method, GetResourceByIndex(112876))
                CallByName(.Cells(7, 5), DirectCast(GetResourceByIndex(21678), String), CallType.Method, GetResourceByIndex(112932))
                CallByName(.Cells(8, 1), ResourceStrings.StringTable.GetString(21678), CallType.Method, 3)
                CallByName(.Cells(8, 2), ResourceStrings.StringTable.GetString(21678), CallType.Method, ResourceStrings.StringTable.GetString(112890))
                CallByName(.Cells(8, 5), ResourceStrings.StringTable.GetString(21678), CallType.Method, 1)
                CallByName(.Cells(8, 6), DirectCast(GetResourceByIndex(21678), String), CallType.Method, 2)
                CallByName(.Cells(8, 7), DirectCast(GetResourceByIndex(21678), String), CallType.Method, 3)
                CallByName(.Cells(9, 1), DirectCast(GetResourceByIndex(21678), String), CallType.Method, 3)
                CallByName(.Cells(9, 2), DirectCast(GetResourceByIndex(21678), String), CallType.Method, GetResourceByIndex(112904))
                CallByName(.Cells(9, 5), DirectCast(GetResourceByIndex(21678), String), CallType.Method, ResourceStrings.StringTable.GetString(112732))
                CallByName(.Cells(9, 6), ResourceStrings.StringTable.GetString(21678), CallType.Method, ResourceStrings.StringTable.GetString(112848))
                CallByName(.Cells(9, 7), DirectCast(GetResourceByIndex(21678), String), CallType.Method, GetResourceByIndex(112876))
                CallByName(.Cells(10, 1), ResourceStrings.StringTable.GetString(21678), CallType.Method, 3)
                CallByName(.Cells(10, 2), DirectCast(GetResourceByIndex(21678), String), CallType.Method, ResourceStrings.StringTable.GetString(112918))
                CallByName(.Cells(10, 5), ResourceStrings.StringTable.GetString(21678), CallType.Method, ResourceStrings.StringTable.GetString(112764))
                CallByName(.Cells(10, 6), DirectCast(GetResourceByIndex(21678), String), CallType.Method, ResourceStrings.StringTable.GetString(112862))
                CallByName(.Cells(10, 7), DirectCast(GetResourceByIndex(21678), String), CallType.Method, GetResourceByIndex(112890))
                CallByName(.Cells(11, 1), ResourceStrings.StringTable.GetString(21678), CallType.Method, 1)
                CallByName(.Cells(11, 2), ResourceStrings.StringTable.GetString(21678), CallType.Method, GetResourceByIndex(112792))
                CallByName(.Cells(11, 5), DirectCast(GetResourceByIndex(21678), String), CallType.Method, GetResourceByIndex(112778))
                CallByName(.Cells(11, 7), ResourceStrings.StringTable.GetString(21678), CallType.Method, ResourceStrings.StringTable.GetString(112904))
                CallByName(.Cells(12, 1), DirectCast(GetResourceByIndex(21678), String), CallType.Method, 1)
                CallByName(.Cells(12, 2), DirectCast(GetResourceByIndex(21678), String), CallType.Method, ResourceStrings.StringTable.GetString(112806))
                CallByName(.Cells(12, 5), DirectCast(GetResourceByIndex(21678), String), CallType.Method, ResourceStrings.StringTable.GetString(112792))
                CallByName(.Cells(12, 7), DirectCast(GetResourceByIndex(21678), String), CallType.Method, ResourceStrings.StringTable.GetString(112918))
                CallByName(.Cells(13, 1), ResourceStrings.StringTable.GetString(21678), CallType.Method, 1)
                CallByName(.Cells(13, 2), ResourceStrings.StringTable.GetString(21678), CallType.Method, ResourceStrings.StringTable.GetString(112820))
                CallByName(.Cells(13, 5), ResourceStrings.StringTable.GetString(21678), CallType.Method, GetResourceByIndex(112806))
                CallByName(.Cells(14, 1), DirectCast(GetResourceByIndex(21678), String), CallType.Method, 1)
                CallByName(.Cells(14, 2), ResourceStrings.StringTable.GetString(21678), CallType.Method, ResourceStrings.StringTable.GetString(112834))
                CallByName(.Cells(14, 5), ResourceStrings.StringTable.GetString(21678), CallType.Method, GetResourceByIndex(112820))
                CallByName(.Cells(15, 5), ResourceStrings.StringTable.GetString(21678), CallType.Method, ResourceStrings.StringTable.GetString(112834))
            End With
            ' Sets the height, in points, of every row on the sheet, not just the filled grid.
            sheet.Rows.RowHeight = 18
            ' Gridline display belongs to the window, not the sheet. That is why it goes through
            ' ActiveWindow, which must still be the new workbook's window at this point.
            SetDisplayGridlines(ExcelHost.AddinGlobals.ExcelApp.ActiveWindow, False)
            ' The address comes from the string table. An address Excel cannot parse makes Range
            ' throw, and nothing after this line runs.
            Dim borderRange As Microsoft.Office.Interop.Excel.Range = sheet.Range(ResourceStrings.StringTable.GetString(112950))
            ' Setting LineStyle on the whole Borders collection draws the outer edges and the
            ' inner lines of every cell in the range.
            borderRange.Borders.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            borderRange.HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter
            ' ColorIndex picks an entry from the workbook's colour palette rather than an RGB
            ' value. The shade shown therefore follows that palette.
            sheet.Range(GetResourceByIndex(112992)).Interior.ColorIndex = 24
            ' Re-enabled only after all formatting, so the finished layout appears in one redraw.
            ExcelHost.AddinGlobals.ExcelApp.ScreenUpdating = True
        Catch ex As Exception
            ExcelHost.AddinGlobals.ReportError()
        End Try
    End Sub
End Class
End Namespace
