Namespace ApplicationCore
    ''' <summary>
    ''' Stand-in for the obfuscator's start-up call that unpacks its embedded assemblies (the
    ''' assemblies lie beside the add-in here: nothing to set up), as RuntimeSetup in the host.
    ''' </summary>
    Friend NotInheritable Class EmbeddedAssemblyLoader
        Friend Shared Sub EnsureInitialized()
        End Sub
    End Class
End Namespace
