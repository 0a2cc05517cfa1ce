Imports Excel = Microsoft.Office.Interop.Excel

Namespace ExcelExport
    ' Counting helper that many tool forms call unqualified on the add-in globals: the count of a
    ' workbook's sheets (GetRangeCount stands in GetRangeCount.vb).
    Partial Module AddinGlobals
        Public Function GetSheetCount(ByVal a As Object) As Integer
            Return CInt(a.Count)
        End Function
    End Module
End Namespace
