' Keeps per-window tab forms and native-window listeners attached to Excel, and puts Excel's own
' child windows back in place when they are torn down. A thread-level Windows hook, whose handle
' is held in activeWindowMovingHooks, calls KeyboardProc. KeyboardProc compares fields of each
' hooked message with a child window of the Excel main window and passes matches to
' ProcessTabMessage. SyncWindowTabs detaches and disposes the tab forms, resizes Excel's child
' windows, can re-attach listeners through listenActiveWindowForm, and then disposes every
' listener. RefreshTabs runs it only while HookInstalled is set, and RemoveHook releases the hook.
Imports System.Runtime.InteropServices

Namespace ExcelWindowHooks
Partial Module MultiTabWindowHelper
    ''' <summary>
    ''' While True, KeyboardProc skips all inspection and only forwards messages down the hook
    ''' chain.
    ''' </summary>
    Private isActiveWindow As Boolean = False
    Private WinCHK As Integer = AddinGlobals.ExcelVersion
    ''' <summary>
    ''' Keyed by an Excel window's Hwnd. SyncWindowTabs disposes the form of each window it finds
    ''' open here, then empties the whole map.
    ''' </summary>
    Public MultiTabFormsByHandle As New Dictionary(Of Integer, EXCEL必备工具箱.MultiTabForm)
    '用于储存主窗体
    Public CurrentTabForm As EXCEL必备工具箱.MultiTabForm
    ''' <summary>
    ''' After SyncWindowTabs has run, this field holds Nothing rather than an empty dictionary.
    ''' </summary>
    Public ListenersByHandle As New Dictionary(Of Integer, EXCEL必备工具箱.NativeWindowListener)
    Public activeNativeWindowListener As EXCEL必备工具箱.NativeWindowListener
    ''' <summary>
    ''' RefreshTabs does nothing while this is False. RemoveHook and SyncWindowTabs both reset it.
    ''' </summary>
    Public HookInstalled As Boolean = False

    Public primaryWindows As New List(Of String)

    Public IgnoredWindowTitles As New List(Of String)
    ''' <summary>
    ''' Read once when the module is initialised. It is False only when the stored setting equals
    ''' that one resource string, and True for any other value.
    ''' </summary>
    Public HasFloatingWindow As Boolean = CBool(IIf(ExcelHost.AddinGlobals.ReadSetting(StringResources.ComponentInitializer.GetComponentString(188276)) = StringResources.ComponentInitializer.GetComponentString(2444), False, True))

    Dim timer As Boolean = False

    Public HookCallback As HookProcedure = Nothing

    ''' <summary>
    ''' Handle of the installed hook, where 0 means none. It is passed as the first argument of
    ''' every CallNextHookEx call, and RemoveHook tests it before unhooking.
    ''' </summary>
    Dim activeWindowMovingHooks As Integer = 0

    <DllImport("kernel32.dll")> _
    Private Function GetCurrentThreadId() As Integer
    End Function

    <DllImport("user32.dll")> _
    Private Function SetWindowsHookEx(ByVal idHook As Integer, ByVal lpfn As HookProcedure, ByVal hInstance As Integer, ByVal threadId As Integer) As Integer
    End Function

    <DllImport("user32.dll")> _
    Private Function UnhookWindowsHookEx(ByVal idHook As Integer) As Boolean
    End Function

    <DllImport("user32.dll")> _
    Private Function CallNextHookEx(ByVal idHook As Integer, ByVal nCode As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As Integer
    End Function

    ''' <summary>
    ''' The "A" aliases bind the ANSI entry points, so VB String arguments are marshalled as ANSI
    ''' text. Window handles are carried as 32-bit Integers throughout.
    ''' </summary>
    Private Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As String) As Integer
    Private Declare Function FindWindowEx Lib "user32" Alias "FindWindowExA" (ByVal hWnd1 As Integer, ByVal hWnd2 As Integer, ByVal lpsz1 As String, ByVal lpsc2 As String) As Integer
    Private Declare Function MoveWindow Lib "user32" (ByVal hwnd As Integer, ByVal x As Integer, ByVal y As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal bRepaint As Integer) As Integer
    Private Declare Function SetParent Lib "user32" (ByVal hWndChild As Integer, ByVal hWndNewParent As Integer) As Integer
    Private Declare Function GetWindowRect Lib "user32.dll " (ByVal hWnd As Integer, ByRef lpRct As WindowRect) As Integer
    Private Declare Function GetClientRect Lib "user32" (ByVal hWnd As Int32, ByRef lpRct As WindowRect) As Int32
    Private Declare Function ScreenToClient Lib "user32" (ByVal hwnd As Integer, ByRef lpPoint As Point) As Boolean
    Public Declare Function IsWindow Lib "user32" (ByVal hWnd As Int32) As Int32

    '标准API定义
    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Private Declare Function SetForegroundWindow Lib "user32" (ByVal hwnd As Integer) As Integer
    Private Declare Function SetWindowLong Lib "user32" Alias "SetWindowLongA" (ByVal hwnd As Integer, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As Integer
    Private Declare Function SetWindowPos Lib "user32" (ByVal hwnd As Integer, ByVal hWndInsertAfter As Integer, ByVal X As Integer, ByVal Y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal uFlags As Integer) As Integer

    Private Declare Function GetWindowLong Lib "user32" Alias "GetWindowLongA" (ByVal hwnd As Integer, ByVal nIndex As Integer) As Integer

    '获取或设置窗口为活动窗口
    Public Declare Function GetActiveWindow Lib "user32" () As Integer
    Public Declare Function SetActiveWindow Lib "user32" (ByVal hwnd As Integer) As Integer

    '获取窗口标题Windows API函数声明
    Private Declare Function GetWindowTextA Lib "user32" (ByVal hwnd As Integer, ByVal lpString As String, ByVal cch As Integer) As Integer

    ''' <summary>
    ''' Pre-fills a 256-character buffer that GetWindowTextA writes into, then keeps only the
    ''' returned character count. A window with no title, or a failed call, returns 0 and so yields
    ''' an empty string.
    ''' </summary>
    Private Function GetWindowTitle(ByVal hwnd As Integer) As String
        Dim windowTitle As String = Space$(256)
        Dim length As Long = GetWindowTextA(hwnd, windowTitle, 256)
        Return Left$(windowTitle, CInt(length))
    End Function

    ''' <summary>
    ''' Any exception is swallowed. Because SyncWindowTabs catches its own errors and clears
    ''' HookInstalled, the flag ends False after a run.
    ''' </summary>
    Public Sub RefreshTabs()

        Try
            If Not HookInstalled = True Then Exit Sub

            SyncWindowTabs()

            HookInstalled = False
        Catch ex As Exception
        End Try


    End Sub



    ''' <summary>
    ''' Testing for a nonzero handle and then resetting it to 0 makes a second call a no-op instead
    ''' of unhooking a stale handle.
    ''' </summary>
    Public Sub RemoveHook()
        Try
            If Not activeWindowMovingHooks = 0 Then


                UnhookWindowsHookEx(activeWindowMovingHooks)
                activeWindowMovingHooks = 0
                HookInstalled = False


            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Filled from the hook's lParam by Marshal.PtrToStructure, so the field order and sizes define
    ''' how that memory is read. KeyboardProc uses only Flags and Code.
    ''' </summary>
    Public Structure HookEventData
        Public LParam As IntPtr
        Public WParam As IntPtr
        Public Flags As IntPtr
        Public Code As Integer
    End Structure

    ''' <summary>
    ''' Same layout as the Win32 RECT. GetWindowRect fills it in screen pixels.
    ''' </summary>
    Public Structure WindowRect
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer
    End Structure

    ''' <summary>
    ''' Only nCode = 0 is inspected. Negative codes and every other path, including an exception,
    ''' end in CallNextHookEx, so other hooks in the chain still receive the message. A message
    ''' reaches ProcessTabMessage(0) only when Flags is 3 or 5 and Code equals the handle
    ''' FindWindowEx finds under the Excel main window at that moment.
    ''' </summary>
    Private Function KeyboardProc(ByVal nCode As Integer, ByVal wp As Integer, ByVal lParam As IntPtr) As Integer
        Try
            If nCode >= 0 Then
                If nCode = 0 Then
                    If Not isActiveWindow Then
                        Dim lp As HookEventData = CType(Marshal.PtrToStructure(lParam, GetType(HookEventData)), HookEventData)
                        If lp.Flags = CType(3, IntPtr) Or lp.Flags = CType(5, IntPtr) Then
                            Dim tabBarHwnd As Integer = FindWindowEx(ExcelHost.AddinGlobals.ExcelApp.Hwnd, 0, StringResources.ComponentInitializer.GetComponentString(53742), Nothing)
                            If lp.Code = tabBarHwnd Then
                                ProcessTabMessage(0)
                            End If
                        End If
                    End If
                End If
                KeyboardProc = CallNextHookEx(activeWindowMovingHooks, nCode, CType(wp, IntPtr), lParam)
            Else
                KeyboardProc = CallNextHookEx(activeWindowMovingHooks, nCode, CType(wp, IntPtr), lParam)
            End If
        Catch ex As Exception
            KeyboardProc = CallNextHookEx(activeWindowMovingHooks, nCode, CType(wp, IntPtr), lParam)
        End Try

    End Function

    ''' <summary>
    ''' Branches on Excel version: below 15 there is a single tab form on the main window, otherwise
    ''' one per workbook window in MultiTabFormsByHandle.
    ''' </summary>
    Public Sub SyncWindowTabs()

        Dim excelHwnd As Integer
        Dim i As Integer
        Dim barHwnd As Integer
        Dim tabHwnd As Integer
        Dim barRect As WindowRect
        Dim tabRect As WindowRect
        Dim barPos As Point
        Dim tabPos As Point
        Dim WINTEMP As Microsoft.Office.Interop.Excel.Window

        Try
            HookInstalled = False

            excelHwnd = ExcelHost.AddinGlobals.ExcelApp.Hwnd

            ' The child window found by class is moved up by offset and grown by the same amount,
            ' so it reclaims the strip the tab form occupied.
            If AddinGlobals.ExcelVersion < 15 Then

                If Not CurrentTabForm Is Nothing Then
                    ' Making the form top-level again with SetParent(…, 0) happens before Dispose
                    ' destroys it.
                    SetParent(CInt(CurrentTabForm.Handle), 0)
                    CurrentTabForm.Dispose()

                    Dim defaultWindow As WindowRect
                    Dim defaultWindowPOS As Point

                    Dim excelWindowHwnd As Integer = FindWindowEx(excelHwnd, 0, StringResources.ComponentInitializer.GetComponentString(53742), Nothing)

                    GetWindowRect(excelWindowHwnd, defaultWindow)

                    defaultWindowPOS.X = defaultWindow.Left
                    defaultWindowPOS.Y = defaultWindow.Top
                    ' Converts the screen top-left into coordinates relative to the Excel main
                    ' window, which MoveWindow expects for a child window.
                    ScreenToClient(excelHwnd, defaultWindowPOS)

                    ' DPI values 0 and 101 count as 100%. At 150% the offset is 26 × 1.5 = 39. At
                    ' 125%, 32.5 becomes 32, because VB's conversion to Integer rounds halves to
                    ' even.
                    Dim offset As Integer = 26 * IIf(ExcelHost.ApplicationState.DpiScalePercent = 0 Or ExcelHost.ApplicationState.DpiScalePercent = 101, 1, ExcelHost.ApplicationState.DpiScalePercent / 100)

                    MoveWindow(excelWindowHwnd, defaultWindowPOS.X, defaultWindowPOS.Y - offset, defaultWindow.Right - defaultWindow.Left, defaultWindow.Bottom - defaultWindow.Top + offset, -1)
                End If

            Else

                ' The Windows collection is 1-based. For each open window the tracked form is
                ' detached and disposed, then the inner tab child is stretched over its bar.
                For i = 1 To ExcelHost.AddinGlobals.ExcelApp.Windows.Count

                    excelHwnd = ExcelHost.AddinGlobals.ExcelApp.Windows(i).Hwnd
                    If MultiTabFormsByHandle.Keys.Contains(excelHwnd) Then

                        CurrentTabForm = MultiTabFormsByHandle(excelHwnd)

                        SetParent(CInt(CurrentTabForm.Handle), 0)
                        MultiTabFormsByHandle(excelHwnd).Dispose()

                    End If

                    If excelHwnd = 0 Then Continue For

                    barHwnd = FindWindowEx(excelHwnd, 0, StringResources.ComponentInitializer.GetComponentString(53742), Nothing)
                    If barHwnd = 0 Then Continue For

                    tabHwnd = FindWindowEx(barHwnd, 0, StringResources.ComponentInitializer.GetComponentString(53758), Nothing)
                    If tabHwnd = 0 Then Continue For

                    GetWindowRect(barHwnd, barRect)
                    GetWindowRect(tabHwnd, tabRect)

                    barPos.X = barRect.Left
                    barPos.Y = barRect.Top
                    tabPos.X = tabRect.Left
                    tabPos.Y = tabRect.Top

                    ScreenToClient(excelHwnd, barPos)
                    ScreenToClient(barHwnd, tabPos)

                    ' Places the tab child at (0,0) of the bar with the bar's size, so a bar
                    ' spanning 0–1200 horizontally and 800–830 vertically gives a 1200×30 tab. The
                    ' nonzero last argument requests a repaint.
                    MoveWindow(tabHwnd, 0, 0, barRect.Right - barRect.Left, barRect.Bottom - barRect.Top, -1)

                Next

                ' Every entry is removed once the loop has detached the forms of the open windows.
                MultiTabFormsByHandle.Clear()

                ' When the setting matches, listeners are re-attached through
                ' listenActiveWindowForm(Hwnd, False, True). Only windows for which FindWindowForm
                ' returns a form and YjKli6VYGDb returns False are included.
                If ExcelHost.AddinGlobals.ReadSetting(StringResources.ComponentInitializer.GetComponentString(184388)) = StringResources.ComponentInitializer.GetComponentString(10152) Then
                    For Each WINTEMP In ExcelHost.AddinGlobals.ExcelApp.Windows
                        If FindWindowForm(WINTEMP) Is Nothing Then Continue For
                        If ExcelHost.ApplicationState.YjKli6VYGDb(WINTEMP) Then Continue For

                        listenActiveWindowForm(WINTEMP.Hwnd, False, True)

                    Next
                End If

            End If

            ' Cleared on both version branches, so no disposed form stays reachable through this
            ' field.
            CurrentTabForm = Nothing

            ' The inner Try keeps a failure here, such as activeNativeWindowListener being
            ' Nothing, from reaching the outer handler's ReportError. Listeners already disposed
            ' stay disposed.
            Try
                For Each activeWindowlisteners As EXCEL必备工具箱.NativeWindowListener In ListenersByHandle.Values
                    activeWindowlisteners.Dispose()
                Next

                ListenersByHandle = Nothing

                activeNativeWindowListener.Dispose()
                activeNativeWindowListener = Nothing
            Catch ex As Exception
            End Try

        Catch ex As Exception
            ' Any other failure in the sync is reported without being rethrown.
            ExcelHost.AddinGlobals.ReportError()
        End Try

    End Sub
End Module

End Namespace
