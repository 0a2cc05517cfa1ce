' Installs three thread-local Windows hooks (mouse, post-call window procedure and CBT) on the
' calling thread. Their callbacks watch for drags inside one child window of Excel's main window,
' mouse-wheel turns, scroll messages, and moves or resizes of the main window, and answer each by
' setting a shared redraw flag. A background thread polls that flag about every millisecond. When
' the flag is set and no cut or copy is pending, the thread clears it and calls KCH.DrawJGD.
' RemoveHooks unhooks every installed hook and stops the thread.
Namespace HookInterop
Friend Module HookModule

    ''' <summary>
    ''' Hook handles returned by SetWindowsHookEx; 0 means not installed, which both InstallHooks
    ''' and RemoveHooks rely on.
    ''' </summary>
    Private _mouseHook As Integer
    Private _callWndRetHook As Integer
    Private _cbtHook As Integer
    Private _pollThread As Threading.Thread
    ''' <summary>
    ''' The delegates live in module fields so the garbage collector cannot collect them while
    ''' native code still holds their function pointers.
    ''' </summary>
    Private _callBack_mouse As HookProc
    Private _callBack_callWndRet As HookProc
    Private _callBack_window As HookProc
    ''' <summary>
    ''' Set by the hook callbacks on the hooked thread, then read and cleared by the polling thread;
    ''' it is the only channel between them.
    ''' </summary>
    Private _needRedraw As Boolean
    ''' <summary>
    ''' Left-button-down position, reset to (0,0) on every button-up; a 0 on either axis reads as no
    ''' recorded press.
    ''' </summary>
    Private _lastMousePos As ScreenPoint

    ''' <summary>
    ''' Standard Win32 hook type ids, passed as the first SetWindowsHookEx argument.
    ''' </summary>
    Private Const WH_CBT As Integer = 5
    Private Const WH_MOUSE As Integer = 7
    Private Const WH_CALLWNDPROCRET As Integer = 12

    ''' <summary>
    ''' Win32 message ids, matched against the mouse hook's wParam and the post-call hook's message
    ''' field.
    ''' </summary>
    Private Const WM_HSCROLL As Integer = 276
    Private Const WM_VSCROLL As Integer = 277
    Private Const WM_LBUTTONDOWN As Integer = 513
    Private Const WM_LBUTTONUP As Integer = 514
    Private Const WM_MOUSEWHEEL As Integer = 522

    ''' <summary>
    ''' CBT notification codes, which arrive as nCode in CbtProc.
    ''' </summary>
    Private Const HCBT_MOVESIZE As Integer = 0
    Private Const HCBT_MINMAX As Integer = 1

    Private Delegate Function HookProc(ByVal nCode As Integer, ByVal wParam As Integer, ByVal lParam As IntPtr) As Integer

    '鼠标信息
    Private Structure WindowState

        ''' <summary>
        ''' Laid out to match the mouse hook's data, so Position is the cursor point and Flags sits
        ''' where the handle of the window under the cursor arrives.
        ''' </summary>
        Public Position As ScreenPoint
        Public Flags As Integer
        Public Depth As Integer
        Public Tag As Integer

    End Structure

    ''' <summary>
    ''' Read from the post-call hook's data; only Message is used, and it lines up with the message
    ''' field as the fourth member after three pointer-sized ones.
    ''' </summary>
    Private Structure KeyHookInfo

        Public VirtualKey As IntPtr
        Public ScanCode As IntPtr
        Public HookFlags As IntPtr
        Public Message As UInteger
        Public ExtraInfo As IntPtr

    End Structure

    Private Structure ScreenPoint
        Public X As Integer
        Public Y As Integer

    End Structure

#Region "窗口钩子"
    Private Declare Function GetCurrentThreadId Lib "kernel32" Alias "GetCurrentThreadId" () As Integer
    ''' <summary>
    ''' With a module handle of 0 and the current thread id, each hook is local to the calling
    ''' thread, and its callbacks run on that thread.
    ''' </summary>
    Private Declare Function SetWindowsHookEx Lib "user32.dll" Alias "SetWindowsHookExA" (ByVal p0 As Integer, ByVal p1 As HookProc, ByVal p2 As Integer, ByVal p3 As Integer) As Integer
    ''' <summary>
    ''' 取消一个钩子
    ''' </summary>
    ''' <param name="p0">钩子ID</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Declare Function UnhookWindowsHookEx Lib "user32.dll" Alias "UnhookWindowsHookEx" (ByVal p0 As Integer) As Integer
    ''' <summary>
    ''' 执行下一个更早装置的钩子函数
    ''' </summary>
    Private Declare Function CallNextHookEx Lib "user32.dll" Alias "CallNextHookEx" (ByVal p0 As Integer, ByVal p1 As Integer, ByVal p2 As Integer, ByVal p3 As IntPtr) As Integer
    Private Declare Function FindWindowEx Lib "user32" Alias "FindWindowExA" (ByVal p0 As Integer, ByVal p1 As Integer, ByVal p2 As String, ByVal p3 As String) As Integer

#End Region

#Region "初始化事件"
    ''' <summary>
    ''' Runs once, before the module is first used; each delegate is built here once, so the same
    ''' instance goes to SetWindowsHookEx and stays reachable.
    ''' </summary>
    Sub New()

        _mouseHook = 0
        _callWndRetHook = 0
        _cbtHook = 0
        _pollThread = Nothing
        _callBack_mouse = New HookProc(AddressOf MouseProc)
        _callBack_callWndRet = New HookProc(AddressOf CallWndRetProc)
        _callBack_window = New HookProc(AddressOf CbtProc)
        _needRedraw = False

    End Sub
#End Region

    Public Sub InstallHooks()
        Try
            ' Any missing hook triggers a pass that installs only the missing ones, so calling
            ' this again after a partial failure fills the gaps without duplicating hooks.
            If _mouseHook = 0 Or _callWndRetHook = 0 Or _cbtHook = 0 Then
                ' The returned handle is unused; the cast inside throws if ExcelApp is not an
                ' Excel application, which lands in the Catch before any hook is installed.
                GetExcelWindowHandle(ExcelHost.ExcelApp)
                Dim ThreadId As Integer = GetCurrentThreadId()
                If _callWndRetHook = 0 Then
                    _callWndRetHook = SetWindowsHookEx(WH_CALLWNDPROCRET, _callBack_callWndRet, 0, ThreadId)
                End If
                If _cbtHook = 0 Then
                    _cbtHook = SetWindowsHookEx(WH_CBT, _callBack_window, 0, ThreadId)
                End If
                If _mouseHook = 0 Then
                    _mouseHook = SetWindowsHookEx(WH_MOUSE, _callBack_mouse, 0, ThreadId)
                End If
                ' StartThread_2 creates a thread only when none exists, so repeated calls leave a
                ' single polling thread.
                StartPolling()
            End If
        Catch ex As Exception
            Debug.Print(Err.Description)
        End Try
    End Sub

    Private Function MouseProc(ByVal nCode As Integer, ByVal wParam As Integer, ByVal lParam As IntPtr) As Integer
        Dim result As Integer = 0
        ' Negative codes must be passed on untouched, per the hook contract.
        If nCode < 0 Then
            result = CallNextHookEx(_mouseHook, nCode, wParam, lParam)
            Return result
        End If

        If nCode = 0 Then
            Dim msg As Integer = wParam
            If msg = WM_LBUTTONDOWN Then
                Try
                    Dim retObj As Object = Runtime.InteropServices.Marshal.PtrToStructure(lParam, GetType(WindowState))
                    Dim info As WindowState
                    If retObj IsNot Nothing Then
                        info = DirectCast(retObj, WindowState)
                    Else
                        info = New WindowState
                    End If
                    ' Remembers where the press began, so the button-up can tell a drag from a
                    ' click.
                    _lastMousePos = info.Position
                Catch ex As Exception
                    Debug.Print(Err.Description)
                End Try
            ElseIf msg = WM_LBUTTONUP Then
                Try
                    Dim retObj As Object = Runtime.InteropServices.Marshal.PtrToStructure(lParam, GetType(WindowState))
                    Dim info As WindowState
                    If retObj IsNot Nothing Then
                        info = DirectCast(retObj, WindowState)
                    Else
                        info = New WindowState
                    End If

                    ' Example: a press at (100,200) and a release at (150,200) differ in X, so the
                    ' window checks run; a press at (0,200) counts as no press and is skipped.
                    If _lastMousePos.X <> 0 AndAlso _lastMousePos.Y <> 0 Then
                        If _lastMousePos.X <> info.Position.X OrElse _lastMousePos.Y <> info.Position.Y Then
                            ' Walks from Excel's main window to a child, then a grandchild, found
                            ' by class names from the string resources. A redraw is flagged only
                            ' when the release lands in that grandchild and the selection's type
                            ' name matches another resource string.
                            Dim childHandle As Integer = FindWindowEx(ExcelHost.ExcelApp.Hwnd, 0, CStr(GetStringResource(26672)), Nothing)
                            If childHandle <> 0 Then
                                Dim innerHandle As Integer = FindWindowEx(childHandle, 0, CStr(GetStringResource(26688)), Nothing)
                                If innerHandle <> 0 AndAlso info.Flags = innerHandle Then
                                    If TypeName(ExcelHost.ExcelApp.ActiveWindow.Selection) = CStr(GetStringResource(790)) Then
                                        _needRedraw = True
                                    End If
                                End If
                            End If
                        End If
                    End If
                Catch ex As Exception
                    Debug.Print(Err.Description)
                End Try
                ' Cleared whether or not the checks ran or threw, so the next release needs a
                ' fresh press.
                _lastMousePos.X = 0
                _lastMousePos.Y = 0
            ElseIf msg = WM_MOUSEWHEEL Then
                Try
                ' A wheel turn requests a redraw only while no cut or copy is pending; failures
                ' talking to Excel are ignored.
                If ExcelHost.ExcelApp.CutCopyMode = 0 Then
                    _needRedraw = True
                End If
                Catch ex As Exception
                End Try
            End If
        End If

        Return CallNextHookEx(_mouseHook, nCode, wParam, lParam)
    End Function

    Private Function CallWndRetProc(ByVal nCode As Integer, ByVal wParam As Integer, ByVal lParam As IntPtr) As Integer
        Dim result As Integer = 0
        If nCode < 0 Then
            result = CallNextHookEx(_callWndRetHook, nCode, wParam, lParam)
        ElseIf nCode = 0 Then
            Try
                Dim retObj As Object = Runtime.InteropServices.Marshal.PtrToStructure(lParam, GetType(KeyHookInfo))
                Dim info As KeyHookInfo
                If retObj IsNot Nothing Then
                    info = DirectCast(retObj, KeyHookInfo)
                Else
                    info = New KeyHookInfo
                End If

                ' Horizontal and vertical scroll messages that the window procedure has already
                ' handled request a redraw; the next hook is still called afterwards.
                If info.Message = WM_HSCROLL Or info.Message = WM_VSCROLL Then
                    _needRedraw = True
                    result = 0
                End If
            Catch ex As Exception
                Debug.Print(Err.Description)
            End Try
            result = CallNextHookEx(_callWndRetHook, nCode, wParam, lParam)
        End If
        Return result
    End Function

    Private Function CbtProc(ByVal nCode As Integer, ByVal wParam As Integer, ByVal lParam As IntPtr) As Integer
        Dim result As Integer = 0
        If nCode < 0 Then
            result = CallNextHookEx(_cbtHook, nCode, wParam, lParam)
        ElseIf nCode = HCBT_MOVESIZE OrElse (ExcelHost.ExcelVersion <= 14 AndAlso nCode = HCBT_MINMAX) Then
            Try
                ' wParam carries the handle of the window being moved or sized, so only Excel's
                ' main window triggers a redraw.
                If wParam = GetExcelWindowHandle(ExcelHost.ExcelApp) Then
                    _needRedraw = True
                    result = 0
                End If
            Catch ex As Exception
                Debug.Print(Err.Description)
            End Try
        End If
        ' Chaining happens here for every non-negative code, whether or not it matched above;
        ' negative codes were chained earlier.
        If nCode >= 0 Then result = CallNextHookEx(_cbtHook, nCode, wParam, lParam)
        Return result
    End Function

    ''' <summary>
    ''' Each handle is zeroed after unhooking so a later InstallHooks reinstalls it; the polling
    ''' thread is stopped last.
    ''' </summary>
    Public Sub RemoveHooks()
        Try
            If _mouseHook <> 0 Then
                UnhookWindowsHookEx(_mouseHook)
                _mouseHook = 0
            End If

            If _callWndRetHook <> 0 Then
                UnhookWindowsHookEx(_callWndRetHook)
                _callWndRetHook = 0
            End If

            If _cbtHook <> 0 Then
                UnhookWindowsHookEx(_cbtHook)
                _cbtHook = 0
            End If

            StopPolling()
        Catch ex As Exception
            ExcelHost.ReportError()
            Debug.Print(Err.Description)
        End Try
    End Sub

    Private Sub StartThread_2()
        Try

            If _pollThread Is Nothing Then
                ' Any leftover request is discarded, so the new thread does not redraw at once.
                _needRedraw = False

                _pollThread = New Threading.Thread(AddressOf 免费代码_守护线程)
                ' A background thread does not keep the process alive on exit.
                _pollThread.IsBackground = True
                _pollThread.Start()
            End If
        Catch ex As Exception
            ExcelHost.ReportError()
            Debug.Print(Err.Description)
        End Try

    End Sub

    Private Sub 免费代码_守护线程()
        Try
            While True
                ' Exceptions inside the loop are swallowed, so one failed redraw does not end the
                ' thread.
                Threading.Thread.Sleep(1)
                Try
                If _needRedraw Then
                    ' The flag is cleared even if the redraw is skipped, so a request made while
                    ' a cut or copy is pending is dropped, not postponed.
                    _needRedraw = False
                    If ExcelHost.ExcelApp.CutCopyMode = 0 Then
                        EXCEL必备工具箱.KCH.DrawJGD()
                    End If
                End If
                Catch ex As Exception
                End Try
            End While
        Catch ex As Exception
            Debug.Print(Err.Description)
        End Try

    End Sub

    Private Sub StopThread_2()
        Try
            ' The field is cleared so a later StartThread_2 creates a fresh thread.
            If Not _pollThread Is Nothing Then
                _pollThread.Abort()
                _pollThread = Nothing
            End If
        Catch ex As Exception
            Debug.Print(Err.Description)
        End Try

    End Sub

    Friend Function GetExcelWindowHandle(ByVal app As Object) As Integer
        Return DirectCast(app, Microsoft.Office.Interop.Excel._Application).Hwnd
    End Function

    Friend Sub StartPolling()
        StartThread_2()
    End Sub

    ''' <summary>
    ''' Callers convert the returned Object with CStr before using it as a class name or type name.
    ''' </summary>
    Friend Function GetStringResource(ByVal id As Integer) As Object
        Return StringResources.ResourceLookup.LookupResourceString(id)
    End Function

    Friend Sub StopPolling()
        StopThread_2()
    End Sub

End Module
End Namespace
