Imports Excel = Microsoft.Office.Interop.Excel
Imports ExcelExport

Namespace EXCEL必备工具箱
    Partial Public Class DuplicateValuesForm
        Inherits Form

        ''' <summary>
        ''' Adds a new workbook and lays out a statistics template on its first sheet. Every address
        ''' and label is looked up in the string table, so changing a key moves or rewrites a cell.
        ''' </summary>
        Private Sub BuildFormattedWorkbook(sender As Object, e As EventArgs)
            Try
                AddinGlobals.ExcelApp.Workbooks.Add()
                ' Must follow Workbooks.Add, because ActiveSheet and ActiveWindow only point at
                ' the new workbook once it has been added.
                Dim ST As Excel.Worksheet = CType(AddinGlobals.ExcelApp.ActiveSheet, Excel.Worksheet)
                AddinGlobals.ExcelApp.ActiveWindow.DisplayGridlines = False
                With ST
                    .Range(ResourceStrings.StringTable.GetString(32484)).Value = ResourceStrings.StringTable.GetString(530368)
                    .Range(GetResourceObject(17676)).Value = ResourceStrings.StringTable.GetString(530396)
                    .Range(GetResourceObject(11032)).Value = ResourceStrings.StringTable.GetString(530404)
                    .Range(ResourceStrings.StringTable.GetString(17752)).Value = ResourceStrings.StringTable.GetString(530418)
                    .Range(ResourceStrings.StringTable.GetString(17760)).Value = ResourceStrings.StringTable.GetString(530432)
                    .Range(ResourceStrings.StringTable.GetString(17768)).Value = GetResourceObject(530446)
                    .Range(ResourceStrings.StringTable.GetString(17872)).Value = ResourceStrings.StringTable.GetString(530460)
                    .Range(ResourceStrings.StringTable.GetString(17880)).Value = GetResourceObject(32704)
                    .Range(GetResourceObject(17888)).Value = GetResourceObject(530472)
                    .Range(GetResourceObject(17896)).Value = GetResourceObject(530486)
                    .Range(ResourceStrings.StringTable.GetString(17904)).Value = GetResourceObject(530500)
                    .Range(GetResourceObject(17968)).Value = ResourceStrings.StringTable.GetString(530514)
                    .Range(ResourceStrings.StringTable.GetString(17976)).Value = ResourceStrings.StringTable.GetString(530486)
                    .Range(GetResourceObject(17984)).Value = ResourceStrings.StringTable.GetString(530472)
                    .Range(ResourceStrings.StringTable.GetString(17992)).Value = ResourceStrings.StringTable.GetString(530530)
                    .Range(ResourceStrings.StringTable.GetString(18000)).Value = ResourceStrings.StringTable.GetString(530550)
                    .Range(GetResourceObject(18064)).Value = GetResourceObject(530558)
                    .Range(GetResourceObject(18072)).Value = GetResourceObject(530570)
                    .Range(ResourceStrings.StringTable.GetString(18080)).Value = ResourceStrings.StringTable.GetString(530590)
                    .Range(ResourceStrings.StringTable.GetString(18088)).Value = GetResourceObject(32704)
                    .Range(ResourceStrings.StringTable.GetString(18096)).Value = ResourceStrings.StringTable.GetString(530500)
                    .Range(ResourceStrings.StringTable.GetString(18160)).Value = ResourceStrings.StringTable.GetString(530604)
                    .Range(ResourceStrings.StringTable.GetString(18248)).Value = ResourceStrings.StringTable.GetString(530618)
                    .Range(ResourceStrings.StringTable.GetString(18344)).Value = GetResourceObject(530652)
                    .Range(GetResourceObject(18424)).Value = ResourceStrings.StringTable.GetString(530770)
                    .Range(GetResourceObject(18594)).Value = GetResourceObject(530816)
                    .Range(ResourceStrings.StringTable.GetString(32810)).Value = ResourceStrings.StringTable.GetString(530486)
                    .Range(ResourceStrings.StringTable.GetString(32820)).Value = ResourceStrings.StringTable.GetString(530472)
                    .Range(ResourceStrings.StringTable.GetString(22354)).Value = GetResourceObject(32704)
                    .Range(GetResourceObject(22364)).Value = GetResourceObject(530500)
                    ' Excel raises an error for a sheet name that is too long or has invalid
                    ' characters, and that error ends up in the Catch below.
                    .Name = CStr(GetResourceObject(530368))
                    .Rows.RowHeight = 24
                    ' Set for the whole sheet before the per-range font changes below, so those
                    ' changes override it.
                    .Cells.Font.Name = GetCurrentWorkbook()
                    .Range(ResourceStrings.StringTable.GetString(530838)).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
                    .Columns.ColumnWidth = 18
                    ' Runs after the sheet-wide column width, which would otherwise overwrite this
                    ' change to column 1.
                    CallByName(.Columns(1), ResourceStrings.StringTable.GetString(12460), CallType.Method, 3)
                    .Range(ResourceStrings.StringTable.GetString(530852)).Merge()
                    .Range(ResourceStrings.StringTable.GetString(530852)).Font.Bold = True
                    .Range(GetResourceObject(530866)).HorizontalAlignment = Excel.Constants.xlCenter
                    .Range(ResourceStrings.StringTable.GetString(113612)).Interior.ColorIndex = 19
                    .Range(ResourceStrings.StringTable.GetString(385926)).HorizontalAlignment = Excel.Constants.xlCenter
                    .Range(ResourceStrings.StringTable.GetString(18160)).Font.Color = -6279056
                    ' Characters(6, 5) formats characters 6 to 10 of the text written earlier, so
                    ' it must run after the value is set.
                    .Range(GetResourceObject(18248)).Characters(6, 5).Font.ColorIndex = 3
                    ' Formats characters 3 to 6 only. The bold on the next line applies to the
                    ' whole cell and leaves this colour in place.
                    .Range(ResourceStrings.StringTable.GetString(18424)).Characters(3, 4).Font.ColorIndex = 3
                    .Range(ResourceStrings.StringTable.GetString(18424)).Font.Bold = True
                    With .Range(GetResourceObject(530880))
                        .Font.Underline = Excel.XlUnderlineStyle.xlUnderlineStyleDouble
                        .Font.ColorIndex = 10
                        .Interior.Color = OleColourConverter.ToColorValue(ColourReader.GetColor(GetStatusLabel(Me), ColourReader.BackColor), OleColourConverter.ToOle)
                    End With
                    ' The sheet is still active here, so Select does not fail.
                    .Range(ResourceStrings.StringTable.GetString(530906)).Select()
                End With
            Catch ex As Exception
                ' A failure partway leaves the new workbook open with only the steps before it
                ' applied.
                AddinGlobals.ReportError()
            End Try
        End Sub

    End Class
End Namespace
