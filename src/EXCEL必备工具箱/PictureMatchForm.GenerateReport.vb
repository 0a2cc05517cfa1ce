Imports Excel = Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Core
Imports ExcelExport
Imports Validation

Namespace EXCEL必备工具箱
Partial Class PictureMatchForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label

    ''' <summary>
    ''' Builds the info sheet and a second sheet, filling cells with picture rectangles. Any
    ''' exception goes to AddinGlobals.HandleError.
    ''' </summary>
    Private Sub GenerateReportClick(sender As Object, e As EventArgs)
        Dim wb As Excel.Workbook
        Dim sheet As Excel.Worksheet, firstSheet As Excel.Worksheet
        Dim i As Integer
        Dim secondSheet As Excel.Worksheet
        Dim j As Integer
        Dim shp As Excel.Shape, shp2 As Excel.Shape
        Dim cell As Excel.Range
        Dim cell2 As Excel.Range
        Dim needNewBook As Boolean
        Try
            AddinGlobals.ExcelApp.ScreenUpdating = False
            ' With no workbook open, ActiveWorkbook would be Nothing at the next line, so one is
            ' added first.
            If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                AddinGlobals.ExcelApp.Workbooks.Add()
            End If
            If AddinGlobals.ExcelApp.ActiveWorkbook.Path = ResourceStrings.StringTable.GetString(400) Then
                needNewBook = False
            Else
                ' Reads a property of a property on the active sheet through late binding. A match
                ' with the table string means a fresh workbook is added rather than writing into
                ' the current one.
                needNewBook = CBool(CallByName(CallByName(AddinGlobals.ExcelApp.ActiveSheet, ResourceStrings.StringTable.GetString(49280), CallType.Get), ResourceStrings.StringTable.GetString(44612), CallType.Get) = ResourceStrings.StringTable.GetString(49302))
            End If
            If needNewBook Then
                AddinGlobals.ExcelApp.Workbooks.Add()
            End If
            wb = AddinGlobals.ExcelApp.ActiveWorkbook
            ' sheet and firstSheet point to the same worksheet until sheet is reassigned below.
            sheet = CType(AddinGlobals.ExcelApp.ActiveSheet, Excel.Worksheet)
            firstSheet = sheet
            firstSheet.Name = ResourceStrings.StringTable.GetString(49314)
            CallByName(firstSheet.Rows(ResourceStrings.StringTable.GetString(49334)), ResourceStrings.StringTable.GetString(12486), CallType.Let, 165)
            firstSheet.Columns.ColumnWidth = 9
            ' This runs after the width of all columns is set, so column 2 keeps its own value.
            CallByName(firstSheet.Columns(2), ResourceStrings.StringTable.GetString(12460), CallType.Let, 22)
            firstSheet.Cells.Font.Size = 11
            AddinGlobals.ExcelApp.ActiveWindow.DisplayGridlines = False
            firstSheet.Range(ResourceStrings.StringTable.GetString(17668)).Value = ResourceStrings.StringTable.GetString(32492)
            firstSheet.Range(ResourceStrings.StringTable.GetString(17676)).Value = ResourceStrings.StringTable.GetString(49344)
            firstSheet.Range(ResourceStrings.StringTable.GetString(17864)).Value = ResourceStrings.StringTable.GetString(49354)
            firstSheet.Range(ResourceStrings.StringTable.GetString(17960)).Value = ResourceStrings.StringTable.GetString(49362)
            firstSheet.Range(ResourceStrings.StringTable.GetString(18056)).Value = ResourceStrings.StringTable.GetString(49370)
            ' These checks only warn and do not stop the run. If a picture file is absent,
            ' UserPicture below can throw into the Catch block.
            If Not IsPathAllowed(ResourceStrings.StringTable.GetString(49378)) Then
                MsgBox(ResourceStrings.StringTable.GetString(49398), MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(380))
            End If
            If Not ExcelHelper.ExtractResourceToFile(ResourceStrings.StringTable.GetString(49426)) Then
                MsgBox(ResourceStrings.StringTable.GetString(49446), MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(380))
            End If
            If Not ExcelHelper.ExtractResourceToFile(ResourceStrings.StringTable.GetString(49474)) Then
                MsgBox(ResourceStrings.StringTable.GetString(49494), MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(380))
            End If
            ' i = 1..3 targets rows 3, 4 and 5. The picture path is the environment folder, a
            ' prefix, the index and a suffix, so files 1 to 3 are used.
            For i = 1 To 3
                cell = sheet.Range(ResourceStrings.StringTable.GetString(22210) & (i + 2))
                ' AddShape takes Single values, so the cell's Double bounds are converted. This
                ' makes the rectangle cover the cell exactly.
                shp = sheet.Shapes.AddShape(MsoAutoShapeType.msoShapeRectangle, CSng(cell.Left), CSng(cell.Top), CSng(cell.Width), CSng(cell.Height))
                shp.Fill.UserPicture(Environ(ResourceStrings.StringTable.GetString(388)) & ResourceStrings.StringTable.GetString(49522) & i & ResourceStrings.StringTable.GetString(27402))
                shp.Line.Visible = MsoTriState.msoFalse
                ' When docked, the picture is tiled instead of stretched to the shape.
                If AddinGlobals.IsWpsHost Then
                    shp.Fill.TextureTile = MsoTriState.msoTrue
                End If
            Next
            firstSheet = Nothing
            ' The new sheet is inserted before the first sheet. Reassigning sheet makes the loop
            ' below draw on the new sheet.
            sheet = CType(wb.Worksheets.Add(sheet), Excel.Worksheet)
            sheet.Name = ResourceStrings.StringTable.GetString(26068)
            secondSheet = sheet
            CallByName(secondSheet.Cells(1, 4), ResourceStrings.StringTable.GetString(21678), CallType.Let, ResourceStrings.StringTable.GetString(49840))
            CallByName(secondSheet.Cells(2, 3), ResourceStrings.StringTable.GetString(21678), CallType.Let, ResourceStrings.StringTable.GetString(49362))
            CallByName(secondSheet.Cells(3, 3), ResourceStrings.StringTable.GetString(21678), CallType.Let, ResourceStrings.StringTable.GetString(49354))
            CallByName(secondSheet.Rows(ResourceStrings.StringTable.GetString(49990)), ResourceStrings.StringTable.GetString(12486), CallType.Let, 165)
            CallByName(secondSheet.Columns(1), ResourceStrings.StringTable.GetString(12460), CallType.Let, 22)
            CallByName(secondSheet.Columns(2), ResourceStrings.StringTable.GetString(12460), CallType.Let, 22)
            CallByName(secondSheet.Columns(4), ResourceStrings.StringTable.GetString(12460), CallType.Let, 22)
            ' j = 1..2 targets rows 2 and 3 and reuses picture files 1 and 2.
            For j = 1 To 2
                cell2 = sheet.Range(ResourceStrings.StringTable.GetString(22238) & (j + 1))
                shp2 = sheet.Shapes.AddShape(MsoAutoShapeType.msoShapeRectangle, CSng(cell2.Left), CSng(cell2.Top), CSng(cell2.Width), CSng(cell2.Height))
                shp2.Fill.UserPicture(Environ(ResourceStrings.StringTable.GetString(388)) & ResourceStrings.StringTable.GetString(49522) & j & ResourceStrings.StringTable.GetString(27402))
                shp2.Line.Visible = MsoTriState.msoFalse
                If AddinGlobals.IsWpsHost Then
                    shp2.Fill.TextureTile = MsoTriState.msoTrue
                End If
            Next
            secondSheet = Nothing
            AddinGlobals.ExcelApp.ScreenUpdating = True
            MsgBox(ResourceStrings.StringTable.GetString(50098), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub
End Class
End Namespace
