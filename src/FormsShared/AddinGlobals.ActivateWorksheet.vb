Namespace ExcelExport
    ' ActivateWorksheet(sheet), as CustomSortForm calls it: the sheet is activated.
    Partial Module AddinGlobals
        Public Sub ActivateWorksheet(ByVal ws As Object)
            CType(ws, Microsoft.Office.Interop.Excel.Worksheet).Activate()
        End Sub
    End Module
End Namespace

Namespace ExcelExport
    ' ActivateSheet(sheet), as JoinTwoSheetsForm, DuplicateValuesForm and ColumnLayoutForm call it (the
    ' globals' repeat in ExcelToolkit has it).
    Partial Module AddinGlobals
        Public Sub ActivateSheet(ByVal ws As Object)
            CType(ws, Microsoft.Office.Interop.Excel._Worksheet).Activate()
        End Sub
    End Module
End Namespace
