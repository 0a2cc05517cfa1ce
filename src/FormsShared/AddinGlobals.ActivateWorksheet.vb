Namespace ExcelExport
    ' ActivateWorksheet under the two shapes forms call it by: with a form, the form is centred
    ' (CenterForm; CellLocatorForm); with a sheet, the sheet is activated (CustomSortForm).
    Partial Module AddinGlobals
        Public Sub ActivateWorksheet(ByVal F As Form)
            CenterForm(F)
        End Sub
        Public Sub ActivateWorksheet(ByVal ws As Object)
            CType(ws, Microsoft.Office.Interop.Excel.Worksheet).Activate()
        End Sub
    End Module
End Namespace

Namespace ExcelExport
    ' ActivateSheet(sheet) and SetWindowOption(window, show), as JoinTwoSheetsForm, DuplicateValuesForm and
    ' ColumnLayoutForm call them (the globals' repeat in ExcelToolkit has ActivateSheet): SetWindowOption
    ' is the window's gridlines (SetDisplayGridlines).
    Partial Module AddinGlobals
        Public Sub ActivateSheet(ByVal ws As Object)
            CType(ws, Microsoft.Office.Interop.Excel._Worksheet).Activate()
        End Sub
        Public Sub SetWindowOption(ByVal wnd As Object, ByVal show As Boolean)
            SetDisplayGridlines(wnd, show)
        End Sub
    End Module
End Namespace
