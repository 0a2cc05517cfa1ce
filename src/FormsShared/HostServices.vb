' Stand-in for the obfuscator's start-up call HostServices.Startup.Initialize() (RegistrationForm,
' TabSetup): nothing to set up here.
Friend NotInheritable Class HostServices
    Friend NotInheritable Class Startup
        Friend Shared Sub Initialize()
        End Sub
    End Class
End Class
