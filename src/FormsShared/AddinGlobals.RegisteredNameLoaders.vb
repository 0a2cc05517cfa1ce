Namespace ExcelExport
    ' The registered-name loader (RefreshLastSheetName) under the names further forms call it by:
    ' TaxCalculatorForm's licence gate calls ZCRoleChangeModule and BatchCellToolsForm's ResetSession
    ' where the other gates call RefreshLastSheetName.
    Partial Module AddinGlobals
        Public Sub ZCRoleChangeModule()
            RefreshLastSheetName()
        End Sub
        Public Sub ResetSession()
            RefreshLastSheetName()
        End Sub
    End Module
End Namespace
