' Installs three hooks on the calling thread (mouse, window-procedure return and CBT), each of
' which only raises the shared needRedraw flag when it sees scrolling, wheel turns, a drag that
' ends over a particular Excel child window, or the Excel main window being moved, sized,
' activated or min/maxed. A background thread started by InstallHooks polls that flag about every
' millisecond and calls ToolboxConstants.DrawJGD while Excel is not in cut/copy mode.
' UninstallHooks removes whichever hooks exist and then stops the thread, so install and uninstall
' can each be called again later.
Imports System.Runtime.InteropServices.Marshal
Imports System.Threading
Imports Microsoft.Office.Core
Imports ExcelExport

Namespace CutCopyHooks
Module HookManager

    ''' <summary>
    ''' Hooks are registered for this thread's ID, so InstallHooks must run on Excel's UI thread for
    ''' the hooks to see its messages.
    ''' </summary>
    Private Declare Function GetCurrentThreadId Lib "kernel32" Alias "GetCurrentThreadId" () As Integer
    Private Declare Function SetWindowsHookEx Lib "user32.dll" Alias "SetWindowsHookExA" (ByVal idHook As Integer, ByVal lpfn As HookProcedure, ByVal hmod As Integer, ByVal dwThreadId As Integer) As Integer
    '安装钩子过程
    Private Declare Function UnhookWindowsHookEx Lib "user32.dll" (ByVal hHook As Integer) As Integer
    '卸载指定钩子过程
    Private Declare Function CallNextHookEx Lib "user32.dll" (ByVal hHook As Integer, ByVal ncode As Integer, ByVal wParam As Integer, ByVal lParam As IntPtr) As Integer
    '传递钩子信息到下个钩子过程
    Private Declare Function FindWindowEx Lib "user32" Alias "FindWindowExA" (ByVal hWnd1 As Integer, ByVal hWnd2 As Integer, ByVal lpsz1 As String, ByVal lpsz2 As String) As Integer
    '返回与指定参数相匹配的窗口句柄

    Dim mouseHook As Integer = 0
    Dim callWndRetHook As Integer = 0
    Dim cbtHook As Integer = 0
    Dim monitorThread As Thread = Nothing
    ''' <summary>
    ''' Delegates are kept in module fields so they stay referenced for as long as Windows holds the
    ''' function pointers passed to SetWindowsHookEx.
    ''' </summary>
    Dim mouseHookDelegate As HookProcedure = AddressOf MouseHookProc
    Dim wndRetHookDelegate As HookProcedure = AddressOf WndRetHookProc
    Dim cbtHookDelegate As HookProcedure = AddressOf CbtHookProc
    ''' <summary>
    ''' Written by the hook procedures on the UI thread and read and cleared by MonitorLoop on the
    ''' background thread.
    ''' </summary>
    Dim needRedraw As Boolean = False
    ''' <summary>
    ''' Filled on left-button down and compared on the following left-button up; zeroed after each
    ''' release.
    ''' </summary>
    Dim lastMouseState As CopyModeState

    Delegate Function HookProcedure(ByVal iCode As Integer, ByVal wParam As Integer, ByVal lParam As IntPtr) As Integer
    '定义钩子过程

    Public Sub InstallHooks()
        Dim threadId As Integer
        Try
            ' A zero handle means that hook is not installed; SetWindowsHookEx returns 0 on
            ' failure, so a failed hook is retried on the next call while existing ones are left
            ' alone.
            If mouseHook = 0 Or callWndRetHook = 0 Or cbtHook = 0 Then
                Dim appHwnd As Integer = AddinGlobals.ExcelApp.Hwnd
                threadId = GetCurrentThreadId()
                If callWndRetHook = 0 Then
                    callWndRetHook = SetWindowsHookEx(12, wndRetHookDelegate, 0, threadId)   'WH_CALLWNDPROCRET
                End If
                If cbtHook = 0 Then
                    cbtHook = SetWindowsHookEx(5, cbtHookDelegate, 0, threadId)   'WH_CBT
                End If
                If mouseHook = 0 Then
                    mouseHook = SetWindowsHookEx(7, mouseHookDelegate, 0, threadId)   'WH_MOUSE
                End If
                ' StartMonitor does nothing if the thread already exists, so repeated installs
                ' start only one monitor.
                StartMonitor()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Function MouseHookProc(ByVal nCode As Integer, ByVal wParam As Integer, ByVal lParam As IntPtr) As Integer
        Dim mouseMessage As Integer
        Dim info As CopyModeInfo
        Dim childHwnd As Integer
        Dim control As CommandBarControl
        MouseHookProc = 0
        If nCode < 0 Then
            Return CallNextHookEx(mouseHook, nCode, wParam, lParam)
        End If
        ' For WH_MOUSE, code 0 means wParam is the mouse message and lParam points to the mouse
        ' hook record read into CopyModeInfo.
        If nCode = 0 Then
            mouseMessage = wParam
            If mouseMessage = 513 Then   'WM_LBUTTONDOWN
                Try
                    info = CType(PtrToStructure(lParam, GetType(CopyModeInfo)), CopyModeInfo)
                    lastMouseState = info.State
                Catch ex As Exception
                End Try
            ElseIf mouseMessage = 514 Then   'WM_LBUTTONUP
                Try
                    info = CType(PtrToStructure(lParam, GetType(CopyModeInfo)), CopyModeInfo)
                    ' A redraw is considered only if a press was recorded; the first two fields
                    ' differing between press and release means the state changed during the drag,
                    ' e.g. Mode 100 at press and 140 at release.
                    If lastMouseState.Mode <> 0 AndAlso lastMouseState.Detail <> 0 Then
                        If lastMouseState.Mode <> info.State.Mode OrElse lastMouseState.Detail <> info.State.Detail Then
                            Dim parentHwnd As Integer = FindWindowEx(AddinGlobals.ExcelApp.Hwnd, 0, ResourceStrings.StringTable.GetString(53884), Nothing)
                            If parentHwnd <> 0 Then
                                childHwnd = FindWindowEx(parentHwnd, 0, ResourceStrings.StringTable.GetString(53900), Nothing)
                                ' The release must target the child window found under the Excel
                                ' main window, and the active selection's type name must match the
                                ' resource string.
                                If childHwnd <> 0 AndAlso info.Owner = childHwnd AndAlso TypeName(AddinGlobals.ExcelApp.ActiveWindow.Selection) = ResourceStrings.StringTable.GetString(8906) Then
                                    needRedraw = True
                                End If
                            End If
                        End If
                    End If
                Catch ex As Exception
                End Try
                lastMouseState.Mode = 0
                lastMouseState.Detail = 0
            ElseIf mouseMessage = 522 Then   'WM_MOUSEWHEEL
                Try
                ' Wheel handling applies only when CutCopyMode is 0, the same condition
                ' MonitorLoop checks before drawing.
                If AddinGlobals.ExcelApp.CutCopyMode = 0 Then
                    Try
                        control = AddinGlobals.ExcelApp.CommandBars(ResourceStrings.StringTable.GetString(54098)).FindControl(1, 18, , , True)
                        If control IsNot Nothing Then
                            ' A disabled control calls TempUnShow instead of redrawing; an enabled
                            ' one redraws only when no window of the resource-named class exists
                            ' under Excel.
                            If Not control.Enabled Then
                                ToolboxConstants.TempUnShow()
                            ElseIf FindWindowEx(AddinGlobals.ExcelApp.Hwnd, 0, ResourceStrings.StringTable.GetString(54138), Nothing) = 0 Then
                                needRedraw = True
                            End If
                        End If
                    Catch ex As Exception
                    End Try
                End If
                Catch ex As Exception
                End Try
            End If
        End If
        ' Passing the message on lets it reach later hooks and Excel.
        Return CallNextHookEx(mouseHook, nCode, wParam, lParam)
    End Function

    Private Function WndRetHookProc(ByVal nCode As Integer, ByVal wParam As Integer, ByVal lParam As IntPtr) As Integer
        Dim info As WindowMessageInfo
        WndRetHookProc = 0
        If nCode < 0 Then
            Return CallNextHookEx(callWndRetHook, nCode, wParam, lParam)
        End If
        If nCode = 0 Then
            Try
                ' For WH_CALLWNDPROCRET, lParam points to a record whose fields run result,
                ' lParam, wParam, message, hwnd, matching WindowMessageInfo's order.
                info = CType(PtrToStructure(lParam, GetType(WindowMessageInfo)), WindowMessageInfo)
                If info.Message = 276 Or info.Message = 277 Then   'WM_HSCROLL、WM_VSCROLL
                    needRedraw = True
                    WndRetHookProc = 0
                End If
            Catch ex As Exception
            End Try
        End If
        Return CallNextHookEx(callWndRetHook, nCode, wParam, lParam)
    End Function

    Private Function CbtHookProc(ByVal nCode As Integer, ByVal wParam As Integer, ByVal lParam As IntPtr) As Integer
        CbtHookProc = 0
        If nCode < 0 Then
            Return CallNextHookEx(cbtHook, nCode, wParam, lParam)
        End If
        ' Only CBT codes 0 (move/size), 5 (activate) and, while ExcelVersion is at most 14, 1
        ' (min/max) are handled.
        If nCode = 0 OrElse nCode = 5 OrElse (AddinGlobals.ExcelVersion <= 14 AndAlso nCode = 1) Then
            Try
                ' For these CBT codes wParam is the handle of the affected window, so only events
                ' on Excel's main window request a redraw.
                If wParam = AddinGlobals.ExcelApp.Hwnd Then
                    needRedraw = True
                    CbtHookProc = 0
                End If
            Catch ex As Exception
            End Try
        End If
        Return CallNextHookEx(cbtHook, nCode, wParam, lParam)
    End Function

    ''' <summary>
    ''' Each handle is zeroed after unhooking so InstallHooks will install it again; errors here are
    ''' reported, whereas InstallHooks ignores them.
    ''' </summary>
    Public Sub UninstallHooks()
        Try
            If mouseHook <> 0 Then
                UnhookWindowsHookEx(mouseHook)
                mouseHook = 0
            End If
            If callWndRetHook <> 0 Then
                UnhookWindowsHookEx(callWndRetHook)
                callWndRetHook = 0
            End If
            If cbtHook <> 0 Then
                UnhookWindowsHookEx(cbtHook)
                cbtHook = 0
            End If
            StopMonitor()
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub StartMonitor()
        Try
            If monitorThread Is Nothing Then
                ' Clears any request raised before the thread existed, so the first draw follows a
                ' fresh event.
                needRedraw = False
                monitorThread = New Thread(AddressOf MonitorLoop)
                ' A background thread does not keep the process running on exit.
                monitorThread.IsBackground = True
                monitorThread.Start()
            End If
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub MonitorLoop()
        Try
            Do
                ' Polling with a 1 ms sleep keeps drawing off the hook procedures, which only set
                ' the flag.
                Thread.Sleep(1)
                Try
                    If needRedraw Then
                        ' Cleared before drawing, even when drawing is skipped, so that request is dropped.
                        needRedraw = False
                        If AddinGlobals.ExcelApp.CutCopyMode = 0 Then
                            ToolboxConstants.DrawJGD()
                        End If
                    End If
                Catch ex As Exception
                End Try
            Loop
        Catch ex As Exception
        End Try
    End Sub

    Private Sub StopMonitor()
        Try
            If monitorThread IsNot Nothing Then
                ' Clearing the field lets StartMonitor create a new thread on the next install.
                monitorThread.Abort()
                monitorThread = Nothing
            End If
        Catch ex As Exception
        End Try
    End Sub

    '类型结构
    Private Structure CopyModeState
        Public Mode As Integer
        Public Detail As Integer
    End Structure

    ''' <summary>
    ''' Layout is read directly from the mouse hook lParam, so field order and size must stay as
    ''' declared.
    ''' </summary>
    Private Structure CopyModeInfo
        Public State As CopyModeState
        Public Owner As Integer
        Public Index As Integer
        Public Extra As Integer
    End Structure

    ''' <summary>
    ''' Field order must match the native record that lParam points to in WndRetHookProc.
    ''' </summary>
    Private Structure WindowMessageInfo
        Public Result As IntPtr
        Public LParam As IntPtr
        Public WParam As IntPtr
        Public Message As UInteger
        Public Hwnd As IntPtr
    End Structure
End Module
End Namespace
