' Stand-ins for two more of the obfuscator runtime's start-up calls (GOMLCFF5QYtwNyHHl7R's type
' binder runs them with the string decoder's R2BRD6FIHI9IT3PMsZj.FX1UhSjC5tU): nothing to set up
' here, as src/ExcelAddInHost/HostProxies.vb does for the others.
Namespace YBG33KFZsPG6pYJPjKn
    Friend NotInheritable Class gdT0f0Fby6YUMVwVwys
        Friend Shared Sub kLjw4iIsCLsZtxc4lksN0j()
        End Sub
    End Class
End Namespace

Namespace dZtp23F8KiCg07fPRXE
    Friend NotInheritable Class HYC2o9FnwceaC7OVG5s
        Friend Shared Sub umnG07TzEW6Rq()
        End Sub
    End Class
End Namespace

' The obfuscator's proxy for the environment-variable lookup (as ObfuscatorProxies' Environ reader
' does): xonJv44IFoTWPNU4gr.StartupFileExists takes a folder from it, then adds a file name.
Namespace cZdkqMApgx8Hwp6fUN
    Friend NotInheritable Class VCSr8PnWgBDY973oyJ
        Friend Shared Function jcW0t4qSTUW(ByVal name As Object) As String
            Return Environ(CStr(name))
        End Function
    End Class
End Namespace
