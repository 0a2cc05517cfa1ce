' Stand-ins for two more of the obfuscator runtime's start-up calls (ObfuscatorRuntime's type
' binder runs them with the string decoder's StringTableDecoder.Initialize): nothing to set up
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
' does): ToolboxLibrary.StartupFileExists takes a folder from it, then adds a file name.
Namespace EnvironmentProxy
    Friend NotInheritable Class EnvironmentReader
        Friend Shared Function GetVariable(ByVal name As Object) As String
            Return Environ(CStr(name))
        End Function
    End Class
End Namespace
