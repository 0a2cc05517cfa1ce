Imports Excel = Microsoft.Office.Interop.Excel

Namespace ExcelExport
    ' GetRangeCount, which the other copies of the add-in globals hold (ExcelToolkit.ExcelAddInModule,
    ' App.ExcelExport.ExcelExporter) and the built copy lacks; forms call it unqualified.
    Partial Module AddinGlobals
        Friend Function GetRangeCount(ByVal a As Object) As Integer
            Return CType(a, Excel.Range).Count
        End Function
    End Module
End Namespace
