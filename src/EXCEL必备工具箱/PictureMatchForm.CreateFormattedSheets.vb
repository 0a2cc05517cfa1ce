Imports Microsoft.VisualBasic.CompilerServices
Imports Excel = Microsoft.Office.Interop.Excel
Imports Office = Microsoft.Office.Core

Namespace EXCEL必备工具箱
    Partial Public Class PictureMatchForm
        Inherits System.Windows.Forms.Form

        Private Sub CreateFormattedSheets(sender As Object, e As EventArgs)
            Dim sheet As Excel.Worksheet
            Dim mainSheet As Excel.Worksheet
            Dim shp As Excel.Shape
            Dim rng As Excel.Range
            Dim i As Integer
            Dim wb As Excel.Workbook
            Dim listSheet As Excel.Worksheet
            Try
                ' Screen updating stays off for the whole build and is switched back on just
                ' before the closing message.
                ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = False
                ' Makes sure a workbook exists, so that ActiveWorkbook and ActiveSheet below are
                ' not Nothing.
                If GetWorkbookCount(ExcelExport.AddinGlobals.ExcelApp.Workbooks) = 0 Then
                    ExcelExport.AddinGlobals.ExcelApp.Workbooks.Add()
                End If
                ' When both checks hold, a new workbook is added; Workbooks.Add makes it the
                ' active one, so every later step works in that workbook.
                If Not TextTester.HasFormat(ExcelExport.AddinGlobals.ExcelApp.ActiveWorkbook.Path, CStr(GetResourceString(400)), TextTester.Contains) AndAlso CallByName(CallByName(ExcelExport.AddinGlobals.ExcelApp.ActiveSheet, CStr(GetResourceString(49280)), CallType.Get), ResourceStrings.StringTable.GetString(44612), CallType.Get) = ResourceStrings.StringTable.GetString(49302) Then
                    ExcelExport.AddinGlobals.ExcelApp.Workbooks.Add()
                End If
                ' The workbook is captured now so that Worksheets.Add and Names.Add further down
                ' use this workbook, whatever becomes active later.
                wb = ExcelExport.AddinGlobals.ExcelApp.ActiveWorkbook
                sheet = CType(ExcelExport.AddinGlobals.ExcelApp.ActiveSheet, Excel.Worksheet)
                mainSheet = sheet
                mainSheet.Name = ResourceStrings.StringTable.GetString(49314)
                ' Both row-height calls are late-bound through CallByName; the same property name
                ' is reused for the list sheet row below.
                CallByName(mainSheet.Rows(GetResourceString(49324)), ResourceStrings.StringTable.GetString(12486), CallType.Let, 12)
                CallByName(mainSheet.Rows(GetResourceString(49334)), ResourceStrings.StringTable.GetString(12486), CallType.Let, 165)
                mainSheet.Columns.ColumnWidth = 9
                CallByName(mainSheet.Columns(2), CStr(GetResourceString(12460)), CallType.Let, 22)
                mainSheet.Cells.Font.Size = 11
                ExcelExport.AddinGlobals.ExcelApp.ActiveWindow.DisplayGridlines = False
                mainSheet.Range(GetResourceString(17668)).Value = GetResourceString(32492)
                mainSheet.Range(ResourceStrings.StringTable.GetString(17676)).Value = ResourceStrings.StringTable.GetString(49344)
                mainSheet.Range(ResourceStrings.StringTable.GetString(17864)).Value = ResourceStrings.StringTable.GetString(49354)
                ' The texts written here and on the next line are written again into C2 and C3 of
                ' the list sheet.
                mainSheet.Range(ResourceStrings.StringTable.GetString(17960)).Value = GetResourceString(49362)
                mainSheet.Range(ResourceStrings.StringTable.GetString(18056)).Value = GetResourceString(49370)
                ' A failed extraction or path check only shows a warning and the build goes on. A
                ' missing picture file then fails inside UserPicture and ends in the Catch block.
                If Not Validation.ExcelHelper.ExtractResourceToFile(ResourceStrings.StringTable.GetString(49378)) Then
                    MsgBox(GetResourceString(49398), MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(380))
                End If
                If Not Validation.ExcelHelper.ExtractResourceToFile(CStr(GetResourceString(49426))) Then
                    MsgBox(ResourceStrings.StringTable.GetString(49446), MsgBoxStyle.Critical, GetResourceString(380))
                End If
                If Not IsPathAllowed(GetResourceString(49474)) Then
                    MsgBox(GetResourceString(49494), MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(380))
                End If
                ' Each pass covers the cell in rows 3 to 5 of one column with a rectangle of the
                ' same position and size. For example, i = 1 gives row 3, and the picture file
                ' name ends in 1.
                For i = 1 To 3
                    rng = sheet.Range(ResourceStrings.StringTable.GetString(22210) & (i + 2))
                    shp = sheet.Shapes.AddShape(Office.MsoAutoShapeType.msoShapeRectangle, CSng(rng.Left), CSng(rng.Top), CSng(rng.Width), CSng(rng.Height))
                    shp.Fill.UserPicture(TextFunctions.GetMessageText(ResourceStrings.StringTable.GetString(388), TextFunctions.EnvironmentVariable) & CStr(GetResourceString(49522)) & i & ResourceStrings.StringTable.GetString(27402))
                    shp.Line.Visible = Office.MsoTriState.msoFalse
                    If ExcelExport.AddinGlobals.IsWpsHost Then
                        shp.Fill.TextureTile = Office.MsoTriState.msoTrue
                    End If
                Next
                ' Screen updating is turned on around this block and off again after it. The
                ' shapes are looked up by index, so the indices only match the rectangles above
                ' when the sheet has no other shapes.
                If ExcelExport.AddinGlobals.IsWpsHost Then
                    ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                    CallByName(sheet.Shapes(1), CStr(GetResourceString(49534)), CallType.Let, sheet.Range(GetResourceString(17872)).Top)
                    CallByName(sheet.Shapes(2), CStr(GetResourceString(49544)), CallType.Let, sheet.Range(ResourceStrings.StringTable.GetString(17968)).Height)
                    CallByName(sheet.Shapes(2), ResourceStrings.StringTable.GetString(49534), CallType.Let, sheet.Range(GetResourceString(17968)).Top)
                    CallByName(sheet.Shapes(3), CStr(GetResourceString(49544)), CallType.Let, sheet.Range(ResourceStrings.StringTable.GetString(18064)).Height)
                    CallByName(sheet.Shapes(3), CStr(GetResourceString(49534)), CallType.Let, sheet.Range(GetResourceString(18064)).Top)
                    ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = False
                End If
                mainSheet = Nothing
                ' The first argument of Worksheets.Add is Before, so the new sheet is placed in
                ' front of the main sheet and becomes active.
                sheet = CType(wb.Worksheets.Add(sheet), Excel.Worksheet)
                sheet.Name = CStr(GetResourceString(26068))
                ' These names are added at workbook level, so they can be reached from both
                ' sheets.
                wb.Names.Add(GetResourceString(49560), ResourceStrings.StringTable.GetString(49582))
                wb.Names.Add(GetResourceString(49692), GetResourceString(49714))
                listSheet = sheet
                CallByName(listSheet.Cells(2, 2), ResourceStrings.StringTable.GetString(21678), CallType.Let, ResourceStrings.StringTable.GetString(49824))
                CallByName(listSheet.Cells(3, 2), ResourceStrings.StringTable.GetString(21678), CallType.Let, GetResourceString(49824))
                CallByName(listSheet.Cells(1, 4), CStr(GetResourceString(21678)), CallType.Let, GetResourceString(49840))
                CallByName(listSheet.Cells(2, 3), CStr(GetResourceString(21678)), CallType.Let, GetResourceString(49362))
                CallByName(listSheet.Cells(3, 3), CStr(GetResourceString(21678)), CallType.Let, GetResourceString(49370))
                listSheet.Range(ResourceStrings.StringTable.GetString(18152)).Value = ResourceStrings.StringTable.GetString(45160)
                listSheet.Range(ResourceStrings.StringTable.GetString(18240)).Value = GetResourceString(49854)
                CallByName(listSheet.Rows(ResourceStrings.StringTable.GetString(49990)), CStr(GetResourceString(12486)), CallType.Let, 165)
                CallByName(listSheet.Columns(1), CStr(GetResourceString(12460)), CallType.Let, 22)
                CallByName(listSheet.Columns(2), ResourceStrings.StringTable.GetString(12460), CallType.Let, 22)
                CallByName(listSheet.Columns(4), CStr(GetResourceString(12460)), CallType.Let, 22)
                ' Both ranges get list validation from the same source string.
                listSheet.Range(ResourceStrings.StringTable.GetString(11032)).Validation.Add(Excel.XlDVType.xlValidateList, , Excel.XlFormatConditionOperator.xlBetween, ResourceStrings.StringTable.GetString(50000))
                listSheet.Range(ResourceStrings.StringTable.GetString(17880)).Validation.Add(Excel.XlDVType.xlValidateList, , Excel.XlFormatConditionOperator.xlBetween, GetResourceString(50000))
                ' The range is copied before the late-bound call on Pictures, which uses the
                ' clipboard. The property set through Selection applies to whatever that call
                ' leaves selected.
                listSheet.Range(ResourceStrings.StringTable.GetString(17752)).Copy()
                listSheet.Range(GetResourceString(17752)).Select()
                CallByName(NewLateBinding.LateGet(listSheet.Pictures(), Nothing, ResourceStrings.StringTable.GetString(38148), New Object() {True}, New String() {CStr(GetResourceString(50020))}, Nothing, Nothing), ResourceStrings.StringTable.GetString(13336), CallType.Method)
                CallByName(ExcelExport.AddinGlobals.ExcelApp.Selection, ResourceStrings.StringTable.GetString(50032), CallType.Let, ResourceStrings.StringTable.GetString(50050))
                listSheet.Range(ResourceStrings.StringTable.GetString(17888)).Copy()
                listSheet.Range(GetResourceString(17888)).Select()
                CallByName(NewLateBinding.LateGet(listSheet.Pictures(), Nothing, CStr(GetResourceString(38148)), New Object() {True}, New String() {ResourceStrings.StringTable.GetString(50020)}, Nothing, Nothing), ResourceStrings.StringTable.GetString(13336), CallType.Method)
                CallByName(ExcelExport.AddinGlobals.ExcelApp.Selection, CStr(GetResourceString(50032)), CallType.Let, ResourceStrings.StringTable.GetString(50074))
                ' Ends copy mode after the two copies so no marquee is left on the sheet.
                ExcelExport.AddinGlobals.ExcelApp.CutCopyMode = False
                listSheet = Nothing
                ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                MsgBox(GetResourceString(50098), MsgBoxStyle.Information, GetResourceString(380))
            Catch ex As Exception
                ExcelExport.AddinGlobals.ReportError()
            End Try
        End Sub

    End Class
End Namespace
