Namespace ExcelExport
    ' LoadUserInfo, the licence gate's loader under the name PageSetupForm and ToolboxForm6 call:
    ' RefreshLastSheetName (the gate stays closed without a registration).
    Partial Module AddinGlobals
        Public Sub LoadUserInfo()
            RefreshLastSheetName()
        End Sub
    End Module
End Namespace
