Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    ' The accessors its pieces call for its controls and for Excel
    ' properties, the settings store, the error handler and the help window under the names they call.
    Partial Public Class BatchExtractSheetsForm
        Private Shared Function ReadFoldRadio(ByVal F As BatchExtractSheetsForm) As RadioButton
            Return F.RadioFold
        End Function
        ' The subfolder box, usable only in folder mode.
        Private Shared Function ReadSkipHiddenCheck(ByVal F As BatchExtractSheetsForm) As CheckBox
            Return F.Czml
        End Function
        Private Shared Function ReadLastSheet(ByVal F As BatchExtractSheetsForm) As CheckBox
            Return F.IncludeHeaderCheck
        End Function
        Private Shared Function ReadSheetList(ByVal F As BatchExtractSheetsForm) As CheckedListBox
            Return F.CheckedListBox1
        End Function
        Private Shared Function ReadNameText(ByVal F As BatchExtractSheetsForm) As TextBox
            Return F.NameText
        End Function
        Private Shared Function ReadSavePathLabel(ByVal F As BatchExtractSheetsForm) As TextBox
            Return F.SaveMLtext
        End Function
        Private Shared Function ReadProgressBar1(ByVal F As BatchExtractSheetsForm) As ProgressBar
            Return F.ProgressBar1
        End Function
        Private Shared Function ReadFormatXLSX(ByVal F As BatchExtractSheetsForm) As RadioButton
            Return F.FormatXLSX
        End Function
        Private Shared Function ReadCheckedItems(ByVal list As CheckedListBox) As CheckedListBox.CheckedItemCollection
            Return list.CheckedItems
        End Function

        Private Shared Function ReadWorkbookCount(ByVal books As Excel.Workbooks) As Integer
            Return books.Count
        End Function
        Private Shared Function ReadSheetsCount(ByVal sheets As Object) As Integer
            Return CInt(sheets.Count)
        End Function
        Private Shared Function ReadListCount(ByVal list As List(Of String)) As Integer
            Return list.Count
        End Function
        Private Shared Function ReadCalculationMode(ByVal app As Excel.Application) As Excel.XlCalculation
            Return app.Calculation
        End Function
        Private Shared Function ReadSheetVisibility(ByVal sheet As Object) As Excel.XlSheetVisibility
            Return CType(sheet.Visible, Excel.XlSheetVisibility)
        End Function
        Private Shared Function ReadFilterMode(ByVal sheet As Object) As Boolean
            Return CBool(sheet.FilterMode)
        End Function

        ' The folder a target file goes in, created before the file is saved there.
        Private Shared Function LookupSettingValue(ByVal path As String) As String
            Return ExcelExport.AddinGlobals.GetParentPath(path)
        End Function

        Private Shared Sub SetPreference(ByVal key As Object, ByVal value As String)
            ExcelExport.AddinGlobals.SaveSetting(CStr(key), value)
        End Sub

        ' The error handler, as the Catch blocks call it.
        Private Shared Sub ReleaseExcelHandles()
            ExcelExport.AddinGlobals.ReportError()
        End Sub

        ' The help button beside the close button.
        Private Shared Sub ReleaseComObject(ByVal F As Form)
            ExcelExport.AddinGlobals.ShowHelp(F)
        End Sub
    End Class
End Namespace
