Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Public Class PLDY

    ''' <summary>
    ''' One sheet out: with an output path it goes to that PDF, else to the chosen printer (all pages
    ''' or the page range), as the whole-book branch does for a book.
    ''' </summary>
    Private Sub PrintOrExportSheet(ByVal sheet As Excel.Worksheet, ByRef hasPrinted As Boolean, ByVal isPreview As Boolean, ByVal copies As Integer, ByVal outputPath As String)
        If outputPath <> "" Then
            If PrintAllPage.Checked Then
                sheet.ExportAsFixedFormat(Excel.XlFixedFormatType.xlTypePDF, outputPath)
            Else
                sheet.ExportAsFixedFormat(Excel.XlFixedFormatType.xlTypePDF, outputPath, , , , StartPage.Value, EndPage.Value)
            End If
        ElseIf PrintAllPage.Checked Then
            sheet.PrintOut(, , copies, isPreview, cPrint.Text)
        Else
            sheet.PrintOut(StartPage.Value, EndPage.Value, copies, isPreview, cPrint.Text)
        End If
        hasPrinted = True
    End Sub

    ''' <summary>
    ''' The page list with full-width commas as commas and without spaces, ready to split on ",".
    ''' </summary>
    Private Shared Function NormalizePageList(ByVal text As String) As String
        Return text.Replace("，", ",").Replace(" ", "")
    End Function

    Private Shared Function GetInstalledPrinters() As System.Drawing.Printing.PrinterSettings.StringCollection
        Return System.Drawing.Printing.PrinterSettings.InstalledPrinters
    End Function

    Private Shared Function GetSheetVisibility(ByVal sheet As Object) As Excel.XlSheetVisibility
        Return DirectCast(sheet, Excel.Worksheet).Visible
    End Function

    Private Shared Function IsStructureProtected(ByVal book As Excel.Workbook) As Boolean
        Return book.ProtectStructure
    End Function

    Private Shared Function GetEntryCount(ByVal entries As Object) As Integer
        Return DirectCast(entries, ICollection).Count
    End Function

    Private Shared Function GetWorkbookCount(ByVal workbooks As Object) As Integer
        Return DirectCast(workbooks, Excel.Workbooks).Count
    End Function

    Private Shared Function GetSheetCount(ByVal sheets As Object) As Integer
        Return DirectCast(sheets, Excel.Sheets).Count
    End Function

    Friend Shared Function GetHideSheetCheck1(ByVal form As Object) As Object
        Return DirectCast(form, PLDY).chkYCBJS1
    End Function

    Friend Shared Function GetHideSheetCheck2(ByVal form As Object) As Object
        Return DirectCast(form, PLDY).chkYCBJS2
    End Function

    Friend Shared Function GetDsdyControl(ByVal form As Object) As Object
        Return DirectCast(form, PLDY).DSDY
    End Function

    Friend Shared Function GetPrintAllPage(ByVal form As Object) As Object
        Return DirectCast(form, PLDY).PrintAllPage
    End Function

    Friend Shared Function GetMhControl(ByVal form As Object) As Object
        Return DirectCast(form, PLDY).MH
    End Function

    Friend Shared Function GetFsrOption2(ByVal form As Object) As Object
        Return DirectCast(form, PLDY).FSR2
    End Function

    Friend Shared Function GetDataGrid(ByVal form As Object) As Object
        Return DirectCast(form, PLDY).DG
    End Function

End Class
End Namespace
