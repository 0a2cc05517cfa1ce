Namespace EXCEL必备工具箱
Partial Class RegistrationForm

    ''' <summary>
    ''' The obfuscator's start-up calls in the shared constructor: nothing to set up here.
    ''' </summary>
    Private Shared Sub RunMaintenance()
    End Sub

    Private Shared Sub RunCleanup()
    End Sub

    ''' <summary>
    ''' The last step of closing: the form is disposed.
    ''' </summary>
    Private Shared Sub DisposeTarget(ByVal target As Object)
        target.Dispose()
    End Sub

    ''' <summary>
    ''' Stand-in for the licence service's check of an entered code (rca.dll, not here): the
    ''' add-in's own licence check runs and decides; nothing is registered by this form.
    ''' </summary>
    Private Sub VerifyRegistration()
        ExcelExport.AddinGlobals.RunStartupCheck(True)
    End Sub

    ''' <summary>
    ''' Stand-in for the licence service's USB-key binding (rca.dll, not here): the same check.
    ''' </summary>
    Private Sub RefreshUsbKey()
        ExcelExport.AddinGlobals.RunStartupCheck(True)
    End Sub
End Class
End Namespace
