' The loaders of AddinGlobals.LastSheetName, the registered name that the tools' licence gate waits
' for (callers: "If LastSheetName = "" Then <load>; If LastSheetName = "" Then show ZCTIP"). No copy
' of the add-in globals holds them. The name comes from the registration (RegistrationForm, rca.dll),
' which is not rebuilt here: loading keeps what the add-in holds, so without a registration the gate
' stays closed.
Namespace ExcelExport
Partial Module AddinGlobals
    Public Sub RefreshLastSheetName()
        If LastSheetName Is Nothing Then LastSheetName = ""
    End Sub
    Public Sub LoadLastSheetName()
        RefreshLastSheetName()
    End Sub
    Public Sub UpdateLastSheetName()
        RefreshLastSheetName()
    End Sub
    Public Sub LoadRegistration()
        RefreshLastSheetName()
    End Sub
    Public Sub RefreshContext()
        RefreshLastSheetName()
    End Sub
End Module
End Namespace
