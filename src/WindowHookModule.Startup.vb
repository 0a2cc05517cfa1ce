' Module constructor that runs two setup routines, then resets all shared hook state to empty:
' per-handle tab-form and listener maps, name lists, flags and a zero hook handle.
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Reflection
Imports EXCEL必备工具箱

Partial Public Module WindowHookModule

    Private hookHandle As Integer
    Dim mainWindowHandle As Integer

    ''' <summary>
    ''' Setup runs first, before GetLocalizedValue reads through the ThreadSetup that
    ''' StartApplication initializes.
    ''' </summary>
    Sub New()
        StartApplication()
        InitializeTabs()
        isHookPaused = False
        mainWindowHandle = MainFormAccess.Windows.Hwnd
        TabFormsByHandle = New Dictionary(Of Integer, MultiTabForm)
        ListenersByHandle = New Dictionary(Of Integer, NativeWindowListener)
        IsHooked = False
        PendingNames = New List(Of String)
        SkippedNames = New List(Of String)
        ' IsActivated is False only when the stored setting equals the localized string; any other
        ' value, including a missing one, gives True.
        IsActivated = CBool(IIf(MainFormAccess.Windows.GetValue(CStr(GetLocalizedValue(119594))) = CStr(GetLocalizedValue(2374)), False, True))
        isProcessing = False
        HookProcedure = Nothing
        hookHandle = 0
    End Sub

    Friend Sub StartApplication()
        ThreadInitializer.ThreadSetup.Initialize()
    End Sub

    Friend Sub InitializeTabs()
        ServiceLocator.ServiceRegistry.Initialize()
    End Sub

    Friend Function GetLocalizedValue(ByVal id As Integer) As Object
        Return ThreadInitializer.ThreadSetup.GetString(id)
    End Function
End Module
