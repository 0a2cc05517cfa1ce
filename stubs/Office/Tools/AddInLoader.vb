' Stand-in for the part of Excel and the VSTO runtime that loads an add-in: finds AddIn.dll, makes ThisAddIn
' and runs its lifecycle. The host example and the tests start the add-in through it the same way.
Imports System.Reflection

Namespace Microsoft.Office.Tools
    Public NotInheritable Class AddInLoader
        Public Const AddInAssemblyName As String = "AddIn.dll"
        Public Const AddInTypeName As String = "EXCEL必备工具箱.ThisAddIn"

        Private Sub New()
        End Sub

        ''' <summary>The running add-in (Nothing before Start or when AddIn.dll is missing).</summary>
        Public Shared ReadOnly Property AddIn As AddInBase

        Public Shared ReadOnly Property Ribbons As IList(Of Ribbon.RibbonBase)
            Get
                Return If(AddIn Is Nothing, New List(Of Ribbon.RibbonBase), AddIn.Ribbons)
            End Get
        End Property

        ''' <summary>Loads AddIn.dll (from <paramref name="folder"/>, by default the stand-in's own folder) and starts
        ''' ThisAddIn on <paramref name="application"/>. Throws FileNotFoundException when the assembly is missing.</summary>
        Public Shared Function Start(application As Object, Optional folder As String = Nothing) As AddInBase
            If folder Is Nothing Then folder = Global.System.IO.Path.GetDirectoryName(GetType(AddInLoader).Assembly.Location)
            Dim path = Global.System.IO.Path.Combine(folder, AddInAssemblyName)
            If Not Global.System.IO.File.Exists(path) Then Throw New Global.System.IO.FileNotFoundException("The add-in assembly " & AddInAssemblyName & " is missing.", path)
            Dim t = Assembly.LoadFrom(path).GetType(AddInTypeName, True)
            Return Start(application, t)
        End Function

        ''' <summary>Makes the add-in class and runs what Excel runs at load: the constructor (with the factory
        ''' where it takes one), Initialize, data bindings, InternalStartup, the ribbons,
        ''' FinishInitialization (which raises Startup).</summary>
        Public Shared Function Start(application As Object, addInType As Type) As AddInBase
            Dim factory As New Excel.ApplicationFactory()
            Excel.ApplicationFactory.Current = factory
            Dim flags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic
            Dim withFactory = addInType.GetConstructor(flags, Nothing, {GetType(Excel.ApplicationFactory), GetType(IServiceProvider)}, Nothing)
            Dim made As AddInBase
            Try
                If withFactory IsNot Nothing Then
                    made = CType(withFactory.Invoke({factory, Nothing}), AddInBase)
                Else
                    made = CType(Activator.CreateInstance(addInType, True), AddInBase)
                End If
            Catch ex As TargetInvocationException
                Throw ex.InnerException
            End Try
            made.HostApplication = application
            made.HostFactory = factory
            _AddIn = made
            made.RunStartup()
            Return made
        End Function

        ''' <summary>What Excel runs when it closes: OnShutdown (which raises Shutdown).</summary>
        Public Shared Sub Shutdown()
            If AddIn Is Nothing Then Return
            Dim running = AddIn
            _AddIn = Nothing
            running.RunShutdown()
        End Sub
    End Class
End Namespace
