Imports Microsoft.Office.Interop.Excel
Namespace EXCEL必备工具箱
Partial Public Class DuplicateValuesForm
    Inherits Form

    ''' <summary>
    ''' Builds a new workbook from the template. The first sheet gets labels, part-coloured text,
    ''' merged headers, fills and borders. A block of it is copied onto a second sheet added after
    ''' it, and the first sheet is activated again at the end. 图片创建器 and 二维码批量生成器 hold the same
    ''' first sheet. Only 图片创建器 is cleared after formatting, so 二维码批量生成器 must stay set for the copy
    ''' source, the Sheets.Add position and the final activation.
    ''' </summary>
    Private Sub OnGenerateButtonClick(sender As Object, e As EventArgs)
        Dim 目录表 As Worksheet
        Dim 图片创建器 As Worksheet
        Dim 二维码批量生成器 As Worksheet
        Try
            ExcelExport.AddinGlobals.ExcelApp.Workbooks.Add()
            二维码批量生成器 = ExcelExport.AddinGlobals.ExcelApp.ActiveSheet
            ' Workbooks.Add makes the new workbook active, so ActiveWindow here is its window.
            ' This call must stay directly after Add, before anything else can change the active
            ' window.
            SetGridlinesVisible(ExcelExport.AddinGlobals.ExcelApp.ActiveWindow, False)
            图片创建器 = 二维码批量生成器
            图片创建器.Range(ResourceStrings.StringTable.GetString(32484)).Value = ResourceStrings.StringTable.GetString(531218)
            图片创建器.Range(GetResourceObject(17676)).Value = GetResourceObject(530396)
            图片创建器.Range(ResourceStrings.StringTable.GetString(11032)).Value = GetResourceObject(530404)
            图片创建器.Range(ResourceStrings.StringTable.GetString(17752)).Value = ResourceStrings.StringTable.GetString(530418)
            图片创建器.Range(GetResourceObject(17760)).Value = ResourceStrings.StringTable.GetString(530432)
            图片创建器.Range(GetResourceObject(17768)).Value = GetResourceObject(530446)
            图片创建器.Range(GetResourceObject(32614)).Value = ResourceStrings.StringTable.GetString(531252)
            图片创建器.Range(ResourceStrings.StringTable.GetString(17776)).Value = ResourceStrings.StringTable.GetString(531270)
            图片创建器.Range(GetResourceObject(17872)).Value = ResourceStrings.StringTable.GetString(530460)
            图片创建器.Range(GetResourceObject(17880)).Value = ResourceStrings.StringTable.GetString(32704)
            图片创建器.Range(ResourceStrings.StringTable.GetString(17888)).Value = GetResourceObject(531290)
            图片创建器.Range(ResourceStrings.StringTable.GetString(17896)).Value = GetResourceObject(530486)
            图片创建器.Range(ResourceStrings.StringTable.GetString(17904)).Value = ResourceStrings.StringTable.GetString(530500)
            图片创建器.Range(GetResourceObject(22216)).Value = ResourceStrings.StringTable.GetString(531310)
            图片创建器.Range(ResourceStrings.StringTable.GetString(17912)).Value = ResourceStrings.StringTable.GetString(531330)
            图片创建器.Range(GetResourceObject(17968)).Value = GetResourceObject(530514)
            图片创建器.Range(ResourceStrings.StringTable.GetString(17976)).Value = GetResourceObject(530486)
            图片创建器.Range(GetResourceObject(17984)).Value = ResourceStrings.StringTable.GetString(530472)
            图片创建器.Range(ResourceStrings.StringTable.GetString(17992)).Value = GetResourceObject(530530)
            图片创建器.Range(ResourceStrings.StringTable.GetString(18000)).Value = GetResourceObject(530550)
            图片创建器.Range(ResourceStrings.StringTable.GetString(22230)).Value = GetResourceObject(530486)
            图片创建器.Range(ResourceStrings.StringTable.GetString(18008)).Value = ResourceStrings.StringTable.GetString(531344)
            图片创建器.Range(ResourceStrings.StringTable.GetString(18064)).Value = ResourceStrings.StringTable.GetString(530558)
            图片创建器.Range(ResourceStrings.StringTable.GetString(18072)).Value = ResourceStrings.StringTable.GetString(530570)
            图片创建器.Range(ResourceStrings.StringTable.GetString(18080)).Value = ResourceStrings.StringTable.GetString(530590)
            图片创建器.Range(ResourceStrings.StringTable.GetString(18088)).Value = ResourceStrings.StringTable.GetString(531358)
            图片创建器.Range(ResourceStrings.StringTable.GetString(18096)).Value = ResourceStrings.StringTable.GetString(531372)
            图片创建器.Range(GetResourceObject(22244)).Value = GetResourceObject(531392)
            图片创建器.Range(ResourceStrings.StringTable.GetString(18104)).Value = ResourceStrings.StringTable.GetString(531412)
            图片创建器.Range(GetResourceObject(18160)).Value = GetResourceObject(530604)
            图片创建器.Range(GetResourceObject(18248)).Value = GetResourceObject(530618)
            图片创建器.Range(GetResourceObject(18344)).Value = ResourceStrings.StringTable.GetString(531426)
            图片创建器.Range(ResourceStrings.StringTable.GetString(18424)).Value = ResourceStrings.StringTable.GetString(531546)
            图片创建器.Name = CStr(GetResourceObject(531218))
            图片创建器.Rows.RowHeight = 24
            图片创建器.Cells.Font.Name = Validation.ExcelHelper.FindInstalledFont()
            图片创建器.Range(ResourceStrings.StringTable.GetString(531586)).Borders.LineStyle = XlLineStyle.xlContinuous
            图片创建器.Columns.ColumnWidth = 16
            ' The member name comes from resources, so the call is late-bound and a wrong name
            ' fails only at run time, landing in the Catch. It follows the sheet-wide ColumnWidth
            ' of 16, which would otherwise replace whatever this call sets on column 1.
            CallByName(图片创建器.Columns(1), CStr(GetResourceObject(12460)), CallType.Method, 3)
            图片创建器.Range(GetResourceObject(531600)).Merge()
            图片创建器.Range(ResourceStrings.StringTable.GetString(531600)).Font.Bold = True
            图片创建器.Range(ResourceStrings.StringTable.GetString(531614)).HorizontalAlignment = Microsoft.Office.Core.XlConstants.xlCenter
            图片创建器.Range(ResourceStrings.StringTable.GetString(531628)).Interior.ColorIndex = 19
            图片创建器.Range(ResourceStrings.StringTable.GetString(531642)).Interior.ColorIndex = 24
            图片创建器.Range(ResourceStrings.StringTable.GetString(531656)).HorizontalAlignment = Microsoft.Office.Core.XlConstants.xlCenter
            图片创建器.Range(ResourceStrings.StringTable.GetString(18160)).Font.Color = -6279056
            图片创建器.Range(ResourceStrings.StringTable.GetString(18248)).Characters(6, 5).Font.ColorIndex = 3
            图片创建器.Range(ResourceStrings.StringTable.GetString(18424)).Characters(5, 1).Font.ColorIndex = 3
            图片创建器.Range(GetResourceObject(18424)).Font.Bold = True
            图片创建器.Range(ResourceStrings.StringTable.GetString(17888)).Characters(7, 2).Font.Color = 3329434
            图片创建器.Range(ResourceStrings.StringTable.GetString(17904)).Characters(1, 2).Font.Color = 3329434
            图片创建器.Range(GetResourceObject(17984)).Characters(4, 2).Font.Color = 3329434
            图片创建器.Range(GetResourceObject(17992)).Characters(1, 2).Font.Color = 3329434
            图片创建器.Range(ResourceStrings.StringTable.GetString(18072)).Characters(1, 2).Font.Color = 3329434
            图片创建器.Range(ResourceStrings.StringTable.GetString(18096)).Characters(1, 2).Font.Color = 3329434
            图片创建器.Range(GetResourceObject(531686)).Font.Color = 36095
            图片创建器.Range(ResourceStrings.StringTable.GetString(17904)).Characters(4, 2).Font.Color = 36095
            图片创建器.Range(GetResourceObject(17984)).Characters(1, 2).Font.Color = 36095
            图片创建器.Range(GetResourceObject(17992)).Characters(4, 2).Font.Color = 36095
            图片创建器.Range(GetResourceObject(17992)).Characters(7, 2).Font.Color = 36095
            图片创建器.Range(GetResourceObject(18080)).Characters(4, 2).Font.Color = 36095
            图片创建器.Range(GetResourceObject(18096)).Characters(4, 2).Font.Color = 36095
            图片创建器.Range(ResourceStrings.StringTable.GetString(18096)).Characters(7, 2).Font.Color = 36095
            图片创建器 = Nothing

            目录表 = ExcelExport.AddinGlobals.ExcelApp.ActiveWorkbook.Sheets.Add(, 二维码批量生成器)
            目录表.Name = ResourceStrings.StringTable.GetString(531706)
            二维码批量生成器.Range(ResourceStrings.StringTable.GetString(531586)).Copy()
            目录表.Range(ResourceStrings.StringTable.GetString(17676)).PasteSpecial(XlPasteType.xlPasteAll, XlPasteSpecialOperation.xlPasteSpecialOperationNone, , True)
            ' Sheets.Add activates the new sheet, so this window setting now applies to 目录表.
            ' Gridline display is kept per sheet, so the setting made for the first sheet does not
            ' carry over and has to be repeated here.
            ExcelExport.AddinGlobals.ExcelApp.ActiveWindow.DisplayGridlines = False
            目录表.Range(ResourceStrings.StringTable.GetString(17648)).Select()
            目录表.Range(ResourceStrings.StringTable.GetString(32484)).Value = GetResourceObject(531706)
            目录表.Range(GetResourceObject(531740)).Merge()
            目录表.Range(ResourceStrings.StringTable.GetString(531740)).Font.Bold = True
            目录表.Range(ResourceStrings.StringTable.GetString(531740)).HorizontalAlignment = Microsoft.Office.Core.XlConstants.xlCenter
            目录表.Range(ResourceStrings.StringTable.GetString(18424)).Value = GetResourceObject(530604)
            目录表.Range(GetResourceObject(32772)).Value = ResourceStrings.StringTable.GetString(531754)
            目录表.Range(GetResourceObject(18594)).Value = GetResourceObject(531788)
            目录表.Range(ResourceStrings.StringTable.GetString(17684)).Value = ResourceStrings.StringTable.GetString(531874)
            目录表.Range(ResourceStrings.StringTable.GetString(32890)).Value = ResourceStrings.StringTable.GetString(531952)
            目录表.Rows.RowHeight = 24
            目录表.Cells.Font.Name = GetCurrentWorkbook()
            目录表.Columns.ColumnWidth = 16
            ' This is the same late-bound call as on the first sheet, with the same argument. It
            ' keeps column 1 alike on both sheets, and it also has to follow the sheet-wide width.
            CallByName(目录表.Columns(1), CStr(GetResourceObject(12460)), CallType.Method, 3)
            目录表.Range(ResourceStrings.StringTable.GetString(18424)).Font.Color = -6279056
            目录表.Range(GetResourceObject(420542)).Interior.ColorIndex = 40
            目录表.Range(GetResourceObject(32772)).Characters(6, 5).Font.ColorIndex = 3
            目录表.Range(GetResourceObject(32890)).Characters(5, 1).Font.ColorIndex = 3
            目录表.Range(ResourceStrings.StringTable.GetString(17684)).Characters(8, 1).Font.ColorIndex = 3
            目录表 = Nothing
            ' Without this the workbook is left on 目录表, which Sheets.Add made active.
            ActivateSheet(二维码批量生成器)
        Catch ex As Exception
            ' Any failure from any step ends up here, including resource lookups, late-bound calls
            ' and the copy/paste. Nothing is undone, so the new workbook stays open with whatever
            ' sheets and cells were already written.
            RefreshResources()
        End Try
    End Sub
End Class
End Namespace
