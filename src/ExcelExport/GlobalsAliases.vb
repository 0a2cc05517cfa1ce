Imports Excel = Microsoft.Office.Interop.Excel

' The add-in globals under the other names callers give them. With the project imports
' ExcelHost = ExcelExport and AppContext = ExcelExport, ExcelHost.ApplicationState, AppContext.ErrorReporter and the
' rest name these classes; each member forwards to ExcelExport.AddinGlobals.
Namespace ExcelExport
    ' What every alias class below gives: Excel, the error handler and the settings.
    Public Class GlobalsAlias
        Public Shared Property ExcelApp As Excel.Application
            Get
                Return AddinGlobals.ExcelApp
            End Get
            Set(value As Excel.Application)
                AddinGlobals.ExcelApp = value
            End Set
        End Property
        Public Shared Property app As Excel.Application
            Get
                Return AddinGlobals.ExcelApp
            End Get
            Set(value As Excel.Application)
                AddinGlobals.ExcelApp = value
            End Set
        End Property
        Public Shared Property Application As Excel.Application
            Get
                Return AddinGlobals.ExcelApp
            End Get
            Set(value As Excel.Application)
                AddinGlobals.ExcelApp = value
            End Set
        End Property
        Public Shared Property ExcelApplication As Excel.Application
            Get
                Return AddinGlobals.ExcelApp
            End Get
            Set(value As Excel.Application)
                AddinGlobals.ExcelApp = value
            End Set
        End Property
        Public Shared Sub ReportError()
            AddinGlobals.ReportError()
        End Sub
        Public Shared Function ReadSetting(ByVal a As String) As String
            Return AddinGlobals.ReadSetting(a)
        End Function
        Public Shared Sub SaveSetting(ByVal a As String, ByVal b As String)
            AddinGlobals.SaveSetting(a, b)
        End Sub
    End Class

    Partial Public NotInheritable Class ErrorReporter
        Inherits GlobalsAlias
        Public Shared Property IsInitialized As Boolean
            Get
                Return AddinGlobals.IsInitialized
            End Get
            Set(value As Boolean)
                AddinGlobals.IsInitialized = value
            End Set
        End Property
        Public Shared Function GetFormIcon(ByVal F As Form) As Icon
            Return AddinGlobals.GetFormIcon(F)
        End Function
        Public Shared Sub ShowHelp(ByVal F As Form)
            AddinGlobals.ShowHelp(F)
        End Sub
        Public Shared Sub 选定区域(ByRef ThisForm As Form, ByRef MyTextBox As TextBox, ByRef Rng As Excel.Range, ByVal TS As String, Optional ByVal RangeType As Integer = 4, Optional ByVal IsXD As Boolean = True)
            AddinGlobals.选定区域(ThisForm, MyTextBox, Rng, TS, RangeType, IsXD)
        End Sub
    End Class

    Public NotInheritable Class AppContext
        Inherits GlobalsAlias
    End Class

    Public NotInheritable Class ApplicationState
        Inherits GlobalsAlias
        Public Shared Property SelectedFiles As Object
            Get
                Return AddinGlobals.SelectionCache
            End Get
            Set(value As Object)
                AddinGlobals.SelectionCache = value
            End Set
        End Property
        Public Shared Property IsEnabled As Boolean
            Get
                Return AddinGlobals.IsEnabled
            End Get
            Set(value As Boolean)
                AddinGlobals.IsEnabled = value
            End Set
        End Property
        Public Shared Property IsBusy As Boolean
            Get
                Return AddinGlobals.IsBusy
            End Get
            Set(value As Boolean)
                AddinGlobals.IsBusy = value
            End Set
        End Property
    End Class

    Public NotInheritable Class ExcelHost
        Inherits GlobalsAlias
        Public Shared Property SelectionCache As Object
            Get
                Return AddinGlobals.SelectionCache
            End Get
            Set(value As Object)
                AddinGlobals.SelectionCache = value
            End Set
        End Property
    End Class

    Public NotInheritable Class Session
        Inherits GlobalsAlias
    End Class

    Partial Public NotInheritable Class WorkbookUtilities
        Inherits GlobalsAlias
        Public Shared Function GetKeyState(ByVal nVirtKey As Integer) As Short
            Return AddinGlobals.GetKeyState(nVirtKey)
        End Function
    End Class

End Namespace
