Imports Excel = Microsoft.Office.Interop.Excel

Namespace ExcelExport
    ' Counting helpers that many tool forms call unqualified on the add-in globals: the count of
    ' a range's cells/rows/columns and of a workbook's sheets.
    Partial Module AddinGlobals
        Public Function GetRangeCount(ByVal a As Object) As Integer
            Return CType(a, Excel.Range).Count
        End Function

        Public Function GetSheetCount(ByVal a As Object) As Integer
            Return CInt(a.Count)
        End Function
    End Module
End Namespace
