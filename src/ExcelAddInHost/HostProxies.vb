Namespace ExcelAddInHost
    ''' <summary>
    ''' Stand-ins for the obfuscator's start-up calls (nothing to set up here) and its proxy for
    ''' the factory's ribbon factory.
    ''' </summary>
    Friend NotInheritable Class RuntimeSetup
        Friend Shared Sub Initialize()
        End Sub
    End Class

    Friend NotInheritable Class ComponentLoader
        Friend Shared Sub Initialize()
        End Sub
    End Class

    Friend NotInheritable Class AddInInitializer
        Friend Shared Sub Initialize()
        End Sub
    End Class

    Friend NotInheritable Class HostCallbacks
        Friend Shared ResolveToken As Object

        Friend Shared Function Resolve(ByVal factory As Microsoft.Office.Tools.Excel.ApplicationFactory, ByVal token As Object) As Microsoft.Office.Tools.Ribbon.RibbonFactory
            Return factory.GetRibbonFactory()
        End Function
    End Class
End Namespace
