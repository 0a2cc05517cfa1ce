' Stand-in for the VSTO runtime's add-in base (Microsoft.Office.Tools.AddInBase and the generated-code attributes):
' the lifecycle that Excel drives (Initialize, FinishInitialization, Startup, ribbons, Shutdown), run by AddInLoader.
Imports System.ComponentModel
Imports System.Reflection

Namespace Microsoft.VisualStudio.Tools.Applications.Runtime
    <AttributeUsage(AttributeTargets.Class)>
    Public NotInheritable Class StartupObjectAttribute
        Inherits Attribute
        Public ReadOnly Property Order As Integer

        Public Sub New(order As Integer)
            Me.Order = order
        End Sub
    End Class
End Namespace

Namespace Microsoft.Office.Core
    Public Interface IRibbonExtensibility
    End Interface
End Namespace

Namespace Microsoft.Office.Tools
    ' The document-level data cache; an application add-in in this host has none (DataHost is Nothing).
    Public Interface ICachedDataHost
        ReadOnly Property IsCacheInitialized As Boolean
        Sub FillCachedData(hostItem As Object)
        Sub StartCaching(hostItem As Object, memberName As String)
        Sub StopCaching(hostItem As Object, memberName As String)
        Function IsCached(hostItem As Object, memberName As String) As Boolean
        Function NeedsFill(hostItem As Object, memberName As String) As Boolean
    End Interface

    Public Class AddInBase
        Implements ISupportInitialize, IDisposable

        Friend HostApplication As Object
        Friend HostFactory As Excel.ApplicationFactory
        Friend Ribbons As New List(Of Ribbon.RibbonBase)

        Public Event Startup As EventHandler
        Public Event Shutdown As EventHandler

        Protected Sub New()
        End Sub

        Protected Sub New(factory As Factory, serviceProvider As IServiceProvider, primaryCookie As String, identifier As String)
            HostFactory = TryCast(factory, Excel.ApplicationFactory)
        End Sub

        Public ReadOnly Property DataHost As ICachedDataHost
            Get
                Return Nothing
            End Get
        End Property

        ' The host's object for the given cookie: here, the Excel application that loaded the add-in.
        Protected Function GetHostItem(Of T)(type As Type, primaryCookie As String) As T
            Return CType(HostApplication, T)
        End Function

        Protected Overridable Sub Initialize()
        End Sub

        Protected Overridable Sub InitializeDataBindings()
        End Sub

        Protected Overridable Sub FinishInitialization()
        End Sub

        Protected Overridable Sub OnStartup()
            RaiseEvent Startup(Me, EventArgs.Empty)
        End Sub

        Protected Overridable Sub OnShutdown()
            RaiseEvent Shutdown(Me, EventArgs.Empty)
        End Sub

        Protected Overridable Function RequestComAddInAutomationService() As Object
            Return Nothing
        End Function

        ' By default the ribbon classes of the add-in's assemblies are made, as VSTO does.
        Protected Overridable Function CreateRibbonObjects() As Ribbon.IRibbonExtension()
            Dim found As New List(Of Ribbon.IRibbonExtension)
            Dim asm = Me.GetType().Assembly
            Dim assemblies = New List(Of Assembly) From {asm}
            For Each name In asm.GetReferencedAssemblies()
                Try
                    Dim a = Assembly.Load(name)
                    If a.GetReferencedAssemblies().Any(Function(r) r.Name = GetType(AddInBase).Assembly.GetName().Name) Then assemblies.Add(a)
                Catch ex As Exception
                End Try
            Next
            For Each a In assemblies
                Dim types As Type()
                Try
                    types = a.GetTypes()
                Catch ex As ReflectionTypeLoadException
                    types = ex.Types.Where(Function(t) t IsNot Nothing).ToArray()
                End Try
                For Each t In types
                    If GetType(Ribbon.RibbonBase).IsAssignableFrom(t) AndAlso Not t.IsAbstract AndAlso t.GetConstructor(Type.EmptyTypes) IsNot Nothing Then
                        found.Add(CType(Activator.CreateInstance(t), Ribbon.IRibbonExtension))
                    End If
                Next
            Next
            Return found.ToArray()
        End Function

        Protected Overridable Function CreateRibbonExtensibilityObject() As Microsoft.Office.Core.IRibbonExtensibility
            Dim made = CreateRibbonObjects()
            If made IsNot Nothing Then Ribbons.AddRange(made.OfType(Of Ribbon.RibbonBase))
            Return Nothing
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Overridable Sub Dispose() Implements IDisposable.Dispose
        End Sub

        ' The steps Excel and the VSTO runtime take, in their order (see AddInLoader).
        Friend Sub RunStartup()
            Initialize()
            InitializeDataBindings()
            Dim internalStartup = Me.GetType().GetMethod("InternalStartup", BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
            If internalStartup IsNot Nothing Then internalStartup.Invoke(Me, Nothing)
            Dim extensibility = CreateRibbonExtensibilityObject()
            If HostFactory IsNot Nothing Then
                For Each r In HostFactory.GetRibbonFactory().Ribbons
                    If Not Ribbons.Contains(r) Then Ribbons.Add(r)
                Next
            End If
            FinishInitialization()
            RequestComAddInAutomationService()
        End Sub

        Friend Sub RunShutdown()
            OnShutdown()
        End Sub
    End Class

    Public MustInherit Class Factory
        Public MustOverride Function GetRibbonFactory() As Ribbon.RibbonFactory
        Public MustOverride Function CreateCustomTaskPaneCollection(serviceProvider As IServiceProvider, hostItemProvider As Object, primaryCookie As String, identifier As String, containerComponent As Object) As CustomTaskPaneCollection
        Public MustOverride Function CreateSmartTagCollection(serviceProvider As IServiceProvider, hostItemProvider As Object, primaryCookie As String, identifier As String, containerComponent As Object) As SmartTagCollection
    End Class
End Namespace

Namespace Microsoft.Office.Tools.Excel
    Public Class ApplicationFactory
        Inherits Factory
        Private ReadOnly ribbonFactory As New Ribbon.RibbonFactory
        Friend Shared Current As ApplicationFactory

        Public Overrides Function GetRibbonFactory() As Ribbon.RibbonFactory
            Return ribbonFactory
        End Function

        Public Overrides Function CreateCustomTaskPaneCollection(serviceProvider As IServiceProvider, hostItemProvider As Object, primaryCookie As String, identifier As String, containerComponent As Object) As CustomTaskPaneCollection
            Return New CustomTaskPaneCollection
        End Function

        Public Overrides Function CreateSmartTagCollection(serviceProvider As IServiceProvider, hostItemProvider As Object, primaryCookie As String, identifier As String, containerComponent As Object) As SmartTagCollection
            Return New SmartTagCollection
        End Function
    End Class
End Namespace
