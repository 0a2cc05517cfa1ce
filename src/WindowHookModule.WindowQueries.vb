' Thin wrappers that take late-bound Object arguments and DirectCast them to Excel interop or
' tab-form types before one property read or call. A wrong type throws InvalidCastException, and
' Nothing throws NullReferenceException on the dereference.
Imports Microsoft.Office.Interop.Excel
Imports System.Reflection
Imports EXCEL必备工具箱

Partial Public Module WindowHookModule

    Friend Sub RefreshApplication()
        MainFormAccess.Windows.Refresh()
    End Sub

    Friend Function GetWorkbookCount(ByVal workbooks As Object) As Integer
        Return DirectCast(workbooks, Microsoft.Office.Interop.Excel.Workbooks).Count
    End Function

    Friend Function GetApplicationHandle(ByVal application As Object) As Integer
        Return DirectCast(application, Microsoft.Office.Interop.Excel._Application).Hwnd
    End Function

    Friend Sub RefreshTab(ByVal tabForm As Object)
        DirectCast(tabForm, MultiTabForm).FillTab()
    End Sub

    ''' <summary>
    ''' Called from StopHooking; any exception from UnloadTabs reaches that caller's empty Catch.
    ''' </summary>
    Friend Sub ReleaseResources()
        UnloadTabs()
    End Sub

    Friend Function GetWindowHandle(ByVal window As Object) As Integer
        Return DirectCast(window, Microsoft.Office.Interop.Excel.Window).Hwnd
    End Function

    Friend Function GetForegroundHandle() As Integer
        Return QueryForegroundWindow()
    End Function

    Friend Function GetWindowCount(ByVal windows As Object) As Integer
        Return DirectCast(windows, Microsoft.Office.Interop.Excel.Windows).Count
    End Function

    ''' <summary>
    ''' Expects the Dictionary(Of Integer, MultiTabForm) type, such as TabFormsByHandle; passing
    ''' ListenersByHandle throws InvalidCastException.
    ''' </summary>
    Friend Sub ClearListeners(ByVal forms As Object)
        DirectCast(forms, Dictionary(Of Integer, MultiTabForm)).Clear()
    End Sub

    ''' <summary>
    ''' Same settings lookup the constructor uses to set IsActivated.
    ''' </summary>
    Friend Function ResolveWindowName(ByVal name As Object) As Object
        Return MainFormAccess.Windows.GetValue(CStr(name))
    End Function

End Module
