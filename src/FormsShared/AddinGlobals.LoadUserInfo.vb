Namespace ExcelExport
    ' The licence gate's loader under the names PageSetupForm and ExportPicturesForm (LoadUserInfo) and
    ' SplitSheetForm (InitializeState) call: RefreshLastSheetName (the gate stays closed without a
    ' registration).
    Partial Module AddinGlobals
        Public Sub LoadUserInfo()
            RefreshLastSheetName()
        End Sub
        Public Sub InitializeState()
            RefreshLastSheetName()
        End Sub
    End Module
End Namespace
