Namespace RibbonToolkit
''' <summary>
'''  Ribbons in the project
''' </summary>
<System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "14.0.0.0")>  _
Friend NotInheritable Class ToolboxRibbonCollection
    Inherits Microsoft.Office.Tools.Ribbon.RibbonCollectionBase

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend ReadOnly Property Ribbon() As EXCEL必备工具箱.ToolboxRibbon
        Get
            Return MyBase.GetRibbon(Of EXCEL必备工具箱.ToolboxRibbon)()
        End Get
    End Property

    Shared Sub New()
        Initialize()
    End Sub

    Friend Shared Function IsAvailable() As Boolean
        Return True
    End Function

    Friend Shared Function IsDisabled() As Boolean
        Return False
    End Function

    Friend Shared Sub Initialize()
        AppBootstrap.Loader.Initialize()
    End Sub

End Class
End Namespace
