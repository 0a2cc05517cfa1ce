' Watches the current thread's window messages, window moves and resizes, and mouse input through
' three thread-local Windows hooks, and turns selected events into a redraw through KCH.DrawJGD.
' Each hook callback only sets the shared NeedRedraw flag, when it sees a scroll message, a CBT
' move/size (or min/max) of the Excel window, a left-button drag ending over a particular child
' window, or a mouse wheel event. A background worker polls that flag and does the drawing when
' CutCopyMode is 0. InstallHooks must run on the thread whose messages are to be watched, and
' UninstallHooks removes the hooks and ends the worker.
Imports System.Runtime.InteropServices
Imports ExcelToolbox.Core

Namespace ExcelToolbox.Hooks
Friend Module HookModule
    ''' <summary>
    ''' Shared signature of all three callbacks; lParam points to a different structure for each
    ''' hook type and is read with Marshal.PtrToStructure.
    ''' </summary>
    Private Delegate Function HookProcedure(ByVal nCode As Integer, ByVal wParam As Integer, ByVal lParam As IntPtr) As Integer

    ''' <summary>
    ''' Hook type ids passed to SetWindowsHookEx.
    ''' </summary>
    Private Const WH_CBT As Integer = 5
    Private Const WH_MOUSE As Integer = 7
    Private Const WH_CALLWNDPROCRET As Integer = 12
    Private Const HC_ACTION As Integer = 0
    ''' <summary>
    ''' CBT notification codes, compared against nCode in CbtHookProc.
    ''' </summary>
    Private Const HCBT_MOVESIZE As Integer = 0
    Private Const HCBT_MINMAX As Integer = 1
    Private Const WM_HSCROLL As Integer = &H114
    Private Const WM_VSCROLL As Integer = &H115
    Private Const WM_LBUTTONDOWN As Integer = &H201
    Private Const WM_LBUTTONUP As Integer = &H202
    Private Const WM_MOUSEWHEEL As Integer = &H20A

    ''' <summary>
    ''' A handle of 0 means that hook is not installed; InstallHooks and UninstallHooks both test
    ''' against 0.
    ''' </summary>
    Private MouseHookHandle As Integer  '鼠标
    Private WndProcHookHandle As Integer  '滚动条
    Private CbtHookHandle As Integer  '切换窗口
    Private WorkerThread As Threading.Thread
    ''' <summary>
    ''' The delegates are held in module fields so the garbage collector keeps them alive while the
    ''' native hooks hold function pointers to them.
    ''' </summary>
    Private MouseProc As HookProcedure = New HookProcedure(AddressOf MouseHookProc)
    Private WndProcProc As HookProcedure = New HookProcedure(AddressOf WndProcHookProc)
    Private CbtProc As HookProcedure = New HookProcedure(AddressOf CbtHookProc)
    ''' <summary>
    ''' Written by the hook callbacks and cleared by the worker thread, which polls it.
    ''' </summary>
    Private NeedRedraw As Boolean
    ''' <summary>
    ''' Set on left-button down and reset to (0,0) on button up; zero coordinates mean no press is
    ''' recorded.
    ''' </summary>
    Private MouseDownPoint As Point2D  '坐标

    '钩子函数
    Private Declare Function GetCurrentThreadId Lib "kernel32" () As Integer
    Private Declare Function SetWindowsHookEx Lib "user32.dll" Alias "SetWindowsHookExA" (ByVal idHook As Integer, ByVal lpfn As HookProcedure, ByVal hmod As Integer, ByVal dwThreadId As Integer) As Integer
    Private Declare Function UnhookWindowsHookEx Lib "user32.dll" (ByVal hHook As Integer) As Integer
    Private Declare Function CallNextHookEx Lib "user32.dll" (ByVal hHook As Integer, ByVal nCode As Integer, ByVal wParam As Integer, ByVal lParam As IntPtr) As Integer
    Private Declare Function FindWindowEx Lib "user32" Alias "FindWindowExA" (ByVal hWndParent As Integer, ByVal hWndChildAfter As Integer, ByVal lpszClass As String, ByVal lpszWindow As String) As Integer

    Public Sub InstallHooks()
        Try
            ' Each hook is installed separately, so a repeated call only fills in the missing
            ' handles.
            If MouseHookHandle = 0 Or WndProcHookHandle = 0 Or CbtHookHandle = 0 Then
                Dim excelHwnd As Integer = AddinState.ExcelApplication.Hwnd
                Dim threadId As Int32
                ' A thread id with hmod 0 limits each hook to messages of the calling thread.
                threadId = GetCurrentThreadId()
                If WndProcHookHandle = 0 Then
                    WndProcHookHandle = SetWindowsHookEx(WH_CALLWNDPROCRET, WndProcProc, 0, threadId)
                End If
                If CbtHookHandle = 0 Then
                    CbtHookHandle = SetWindowsHookEx(WH_CBT, CbtProc, 0, threadId)
                End If
                If MouseHookHandle = 0 Then
                    MouseHookHandle = SetWindowsHookEx(WH_MOUSE, MouseProc, 0, threadId)
                End If
                ' Does nothing if the worker thread already exists.
                StartWorker()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Function MouseHookProc(ByVal nCode As Integer, ByVal wParam As Integer, ByVal lParam As IntPtr) As Integer '监视鼠标
        MouseHookProc = 0
        ' Negative codes are passed straight on without processing, as the hook contract requires.
        If nCode < 0 Then
            MouseHookProc = CallNextHookEx(MouseHookHandle, nCode, wParam, lParam)
        ElseIf nCode = HC_ACTION Then
            Select Case wParam
                Case WM_LBUTTONDOWN
                    Try
                        ' Only the point in the first fields is kept here; StyleFlags is used as a
                        ' window handle at button up.
                        Dim info As WindowSnapshot = CType(Marshal.PtrToStructure(lParam, GetType(WindowSnapshot)), WindowSnapshot)
                        MouseDownPoint = info.Location
                    Catch ex As Exception
                    End Try
                Case WM_LBUTTONUP
                    Try
                        Dim info As WindowSnapshot = CType(Marshal.PtrToStructure(lParam, GetType(WindowSnapshot)), WindowSnapshot)
                        ' Both coordinates must be nonzero, so a press at (0,120) is ignored.
                        If MouseDownPoint.X <> 0 AndAlso MouseDownPoint.Y <> 0 Then
                            ' Only a drag counts: down at (100,200) and up at (100,240) differ in
                            ' Y and go on to the window checks.
                            If MouseDownPoint.X <> info.Location.X OrElse MouseDownPoint.Y <> info.Location.Y Then
                                ' The window under the mouse must be the first child of the first
                                ' child of Excel's main window.
                                Dim childHwnd As Integer = FindWindowEx(AddinState.ExcelApplication.Hwnd, 0, "", Nothing)
                                If childHwnd <> 0 Then
                                    Dim innerHwnd As Integer = FindWindowEx(childHwnd, 0, "", Nothing)
                                    If innerHwnd <> 0 AndAlso info.StyleFlags = innerHwnd Then
                                        If TypeName(AddinState.ExcelApplication.ActiveWindow.Selection) = "" Then
                                            NeedRedraw = True
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    Catch ex As Exception
                    End Try
                    ' Reset after every button up, even when a check failed or threw, so the next
                    ' press starts fresh.
                    MouseDownPoint.X = 0
                    MouseDownPoint.Y = 0
                Case WM_MOUSEWHEEL
                    Try
                    If AddinState.ExcelApplication.CutCopyMode = 0 Then
                        Try
                            ' Searches the command bar recursively for control id 18; a disabled
                            ' control calls TempUnShow, and an enabled one sets NeedRedraw only
                            ' when no child window is found.
                            Dim ctrl As Microsoft.Office.Core.CommandBarControl = AddinState.ExcelApplication.CommandBars("").FindControl(1, 18, , , True)
                            If ctrl IsNot Nothing Then
                                If Not ctrl.Enabled Then
                                    EXCEL必备工具箱.KCH.TempUnShow()
                                ElseIf FindWindowEx(AddinState.ExcelApplication.Hwnd, 0, "", Nothing) = 0 Then
                                    NeedRedraw = True
                                End If
                            End If
                        Catch ex As Exception
                        End Try
                    End If
                    Catch ex As Exception
                    End Try
            End Select
        End If
        ' For any non-negative code the next hook is called, and its result replaces the 0
        ' returned so far, so the event is always passed on.
        If nCode >= 0 Then MouseHookProc = CallNextHookEx(MouseHookHandle, nCode, wParam, lParam)
    End Function

    Private Function WndProcHookProc(ByVal nCode As Integer, ByVal wParam As Integer, ByVal lParam As IntPtr) As Integer
        WndProcHookProc = 0
        If nCode < 0 Then
            WndProcHookProc = CallNextHookEx(WndProcHookHandle, nCode, wParam, lParam)
        ElseIf nCode = HC_ACTION Then
            Try
                ' The fourth field, after three pointer-sized ones, holds the message id that is
                ' compared with the scroll messages.
                Dim msg As KeyEventData = CType(Marshal.PtrToStructure(lParam, GetType(KeyEventData)), KeyEventData)
                If msg.KeyCode = WM_HSCROLL Or msg.KeyCode = WM_VSCROLL Then
                    NeedRedraw = True
                    WndProcHookProc = 0
                End If
            Catch ex As Exception
            End Try
        End If
        If nCode >= 0 Then WndProcHookProc = CallNextHookEx(WndProcHookHandle, nCode, wParam, lParam)
    End Function

    Private Function CbtHookProc(ByVal nCode As Integer, ByVal wParam As Integer, ByVal lParam As IntPtr) As Integer
        CbtHookProc = 0
        If nCode < 0 Then
            CbtHookProc = CallNextHookEx(CbtHookHandle, nCode, wParam, lParam)
        ElseIf nCode = HCBT_MOVESIZE OrElse (AddinState.ExcelVersion <= 14 AndAlso nCode = HCBT_MINMAX) Then
            Try
                If wParam = AddinState.ExcelApplication.Hwnd Then
                    NeedRedraw = True
                    CbtHookProc = 0
                End If
            Catch ex As Exception
            End Try
        End If
        If nCode >= 0 Then CbtHookProc = CallNextHookEx(CbtHookHandle, nCode, wParam, lParam)
    End Function

    ''' <summary>
    ''' Each handle is zeroed after unhooking so InstallHooks can install it again; if anything
    ''' throws, ReleaseExcelResources is called instead.
    ''' </summary>
    Public Sub UninstallHooks()
        Try
            If Not MouseHookHandle = 0 Then
                UnhookWindowsHookEx(MouseHookHandle)
                MouseHookHandle = 0
            End If
            If Not WndProcHookHandle = 0 Then
                UnhookWindowsHookEx(WndProcHookHandle)
                WndProcHookHandle = 0
            End If
            If Not CbtHookHandle = 0 Then
                UnhookWindowsHookEx(CbtHookHandle)
                CbtHookHandle = 0
            End If
            Call StopWorker()
        Catch ex As Exception
            AddinState.ReleaseExcelResources()
        End Try
    End Sub

    ''' <summary>
    ''' Creates at most one worker and clears any pending request first, so an old flag does not
    ''' cause an immediate draw; as a background thread it does not keep the process alive.
    ''' </summary>
    Private Sub StartWorker()
        Try
            If WorkerThread Is Nothing Then
                NeedRedraw = False
                WorkerThread = New Threading.Thread(AddressOf WorkerLoop)
                WorkerThread.IsBackground = True
                WorkerThread.Start()
            End If
        Catch ex As Exception
            AddinState.ReleaseExcelResources()
        End Try
    End Sub

    ''' <summary>
    ''' Sleeps about 1 ms per pass. The flag is cleared before drawing, so an event that arrives
    ''' during DrawJGD triggers one more pass. The inner Catch keeps the loop running after a failed
    ''' draw.
    ''' </summary>
    Private Sub WorkerLoop()
        Try
            Do
                System.Threading.Thread.Sleep(1)

                Try
                If NeedRedraw Then
                    NeedRedraw = False
                    If AddinState.ExcelApplication.CutCopyMode = 0 Then
                        EXCEL必备工具箱.KCH.DrawJGD()
                    End If
                End If
                Catch ex As Exception
                End Try
            Loop
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Abort ends WorkerLoop through its outer Catch; clearing the field lets StartWorker create a
    ''' new thread.
    ''' </summary>
    Private Sub StopWorker()
        Try
            If WorkerThread IsNot Nothing Then
                WorkerThread.Abort()

                WorkerThread = Nothing
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The fields are mapped by position when read from lParam, so their order and sizes must not
    ''' change.
    ''' </summary>
    Private Structure WindowSnapshot
        Public Location As Point2D
        Public StyleFlags As Integer
        Public Marker As Integer
        Public Tag As Integer
    End Structure

    Private Structure Point2D
        Public X As Integer
        Public Y As Integer
    End Structure

    ''' <summary>
    ''' The IntPtr fields make the offset depend on the process: KeyCode sits at byte 12 in a 32-bit
    ''' process and at byte 24 in a 64-bit one.
    ''' </summary>
    Private Structure KeyEventData
        Public Reserved1 As IntPtr
        Public Reserved2 As IntPtr
        Public Reserved3 As IntPtr
        Public KeyCode As UInteger
        Public Reserved4 As IntPtr
    End Structure

End Module
End Namespace
