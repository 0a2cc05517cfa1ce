Namespace ExcelExport
    ' ActivateWorksheet under the two shapes forms call it by: with a form, the form is centred
    ' (CenterForm; CellLocatorForm); with a sheet, the sheet is activated (ExcelToolboxForm19).
    Partial Module AddinGlobals
        Public Sub ActivateWorksheet(ByVal F As Form)
            CenterForm(F)
        End Sub
        Public Sub ActivateWorksheet(ByVal ws As Object)
            CType(ws, Microsoft.Office.Interop.Excel.Worksheet).Activate()
        End Sub
    End Module
End Namespace
