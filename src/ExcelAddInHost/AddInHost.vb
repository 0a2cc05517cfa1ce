' Keeps process-wide add-in state in shared fields: an add-in object and an Excel application
' factory that can each be set only once, plus a ribbon collection built lazily from that factory.
' The shared constructor runs runtime and component setup before any member is used. The factory
' must be set before the ribbon collection is first requested, because the collection is built
' from whatever factory is stored at that moment and then cached.
Namespace ExcelAddInHost
    <System.CodeDom.Compiler.GeneratedCode("Microsoft.VisualStudio.Tools.Office.ProgrammingModel.dll", "17.0.0.0")>
    <System.Diagnostics.DebuggerNonUserCode>
    Friend NotInheritable Class AddInHost

        Inherits System.Object

        Private Shared _thisAddIn As Object

        Private Shared _factory As Microsoft.Office.Tools.Excel.ApplicationFactory

        Private Shared _hostBinding As RibbonUi.ExcelRibbonCollection

        Private Shared _instance As AddInHost

        Private Sub New()
            InitializeAddIn()
        End Sub

        Shared Sub New()
            RuntimeSetup.Initialize()
            ComponentLoader.Initialize()
        End Sub

        Friend Shared Property ThisAddIn() As Object
            Get
                Return AddInHost._thisAddIn
            End Get
            Set
                ' Write-once rule: a second assignment throws NotSupportedException, even if it
                ' passes the same value. Assigning Nothing while the field is empty leaves it open
                ' for a later set.
                If AddInHost._thisAddIn Is Nothing Then
                    AddInHost._thisAddIn = value
                Else
                    Throw New System.NotSupportedException
                End If
            End Set
        End Property

        Friend Shared Function GetApplicationFactory() As Microsoft.Office.Tools.Excel.ApplicationFactory
            Return AddInHost._factory
        End Function

        Friend Shared Sub SetApplicationFactory(ByVal factory As Microsoft.Office.Tools.Excel.ApplicationFactory)
            ' Same write-once rule as ThisAddIn. The ribbon collection captures the factory on
            ' first use, so this must run before GetWorkbookHost.
            If AddInHost._factory Is Nothing Then
                AddInHost._factory = factory
            Else
                Throw New System.NotSupportedException
            End If
        End Sub

        Friend Shared Function GetWorkbookHost() As RibbonUi.ExcelRibbonCollection
            ' If this runs before SetApplicationFactory, the collection is built from a Nothing
            ' factory and kept for good.
            If (AddInHost._hostBinding Is Nothing) Then
                AddInHost._hostBinding = New RibbonUi.ExcelRibbonCollection(HostCallbacks.Resolve(AddInHost._factory, HostCallbacks.ResolveToken))
            End If
            Return AddInHost._hostBinding
        End Function

        Friend Shared Sub InitializeAddIn()
            AddInInitializer.Initialize()
        End Sub

        ''' <summary>
        ''' GetAppWrapper and Ribbons are aliases that return the same cached collection as
        ''' GetWorkbookHost.
        ''' </summary>
        Friend Shared Function GetAppWrapper() As RibbonUi.ExcelRibbonCollection
            Return GetWorkbookHost()
        End Function

        Friend Shared ReadOnly Property Factory() As Microsoft.Office.Tools.Excel.ApplicationFactory
            Get
                Return GetApplicationFactory()
            End Get
        End Property

        Friend Shared ReadOnly Property Ribbons() As RibbonUi.ExcelRibbonCollection
            Get
                Return GetWorkbookHost()
            End Get
        End Property

        Friend Shared Function IsInstanceNull() As Boolean
            Return AddInHost._instance Is Nothing
        End Function

        Friend Shared Function GetInstance() As AddInHost
            Return AddInHost._instance
        End Function

    End Class
End Namespace
