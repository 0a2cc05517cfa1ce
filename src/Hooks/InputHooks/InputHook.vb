' Watches the current thread's window messages and mouse input through two Windows hooks and turns
' selected events into a shared redraw flag. InstallHooks registers both hook callbacks on the
' calling thread and starts a background loop. The callbacks set NeedsRedraw and always pass the
' event down the hook chain. The loop polls that flag, clears it and calls the overlay drawing
' routine. UninstallHooks removes both hooks, zeroes their handles and stops the loop, so
' InstallHooks can run again later.
Imports System.Runtime.InteropServices

Namespace Hooks.InputHooks
Module InputHook
#Region "Window API函数及相关常量声明 "
    Private Structure MessageData
        Public Hwnd As IntPtr
        Public WParam As IntPtr
        Public LParam As IntPtr
        Public Message As UInteger
        Public Time As IntPtr
    End Structure

    'SetWindowsHookEx的idHook的常量
    Private Const WH_MOUSE As Integer = 7&   '  //鼠标事件处理过程监视钩子
    Private Const WH_CALLWNDPROCRET As Integer = 12&   '   //窗口过程返回消息的监视钩子
    Private Delegate Function HookProcedure(ByVal nCode As Integer, ByVal wParam As Integer, ByVal lParam As IntPtr) As Integer    '  //一个用户定义的回调函数

    Private Declare Function GetCurrentThreadId Lib "kernel32" Alias "GetCurrentThreadId" () As Integer   '  *取得当前线程标识号
    Private Declare Function SetWindowsHookEx Lib "user32.dll" Alias "SetWindowsHookExA" (ByVal idHook As Integer, ByVal lpfn As HookProcedure, ByVal hmod As Integer, ByVal dwThreadId As Integer) As Integer   '  *设置Windows勾子
    Private Declare Function UnhookWindowsHookEx Lib "user32.dll" Alias "UnhookWindowsHookEx" (ByVal idHook As Integer) As Integer     '  *卸消Windows勾子 
    Private Declare Function CallNextHookEx Lib "user32.dll" Alias "CallNextHookEx" (ByVal idHook As Integer, ByVal nCode As Integer, ByVal wParam As Integer, ByVal lParam As IntPtr) As Integer       '  *将信息传递到勾子链的下一个过程
#End Region
#Region "模块变量声明"
    ''' <summary>
    ''' Zero means not installed; InstallHooks and UninstallHooks both rely on this.
    ''' </summary>
    Private MessageHookHandle As Integer                       '  *窗口消息勾子句柄
    Private MouseHookHandle As Integer                       '  *鼠标勾子句柄
    Private PumpThread As System.Threading.Thread = Nothing   '  *线程
    ''' <summary>
    ''' These delegates are kept in module fields so they stay alive while native code holds
    ''' pointers to them.
    ''' </summary>
    Private MouseHookDelegate As HookProcedure = New HookProcedure(AddressOf MouseHookProc)
    Private MessageHookDelegate As HookProcedure = New HookProcedure(AddressOf MessageHookProc)
    ''' <summary>
    ''' Written by the hook callbacks and read and cleared by PumpLoop on another thread.
    ''' </summary>
    Private NeedsRedraw As Boolean
#End Region
    '*************************功能：开启监视*****************************************
    Public Sub InstallHooks()
        Try
            ' Exits only when both handles are nonzero, so a call after a partial install still
            ' adds whichever hook is missing.
            If Not (MessageHookHandle = 0 Or MouseHookHandle = 0) Then Exit Sub
            Dim activeHwnd = MainFormAccess.Windows.ActiveWindow.Hwnd
            ' Passing this thread id with a zero module handle limits both hooks to the thread
            ' that calls InstallHooks.
            Dim threadId As Integer = GetCurrentThreadId()
            If MessageHookHandle = 0 Then
                MessageHookHandle = SetWindowsHookEx(WH_CALLWNDPROCRET, MessageHookDelegate, 0, threadId)
            End If
            If MouseHookHandle = 0 Then
                MouseHookHandle = SetWindowsHookEx(WH_MOUSE, MouseHookDelegate, 0, threadId)
            End If
            ' StartPumpThread does nothing if a loop already exists, so repeated installs never
            ' start a second thread.
            StartPumpThread()
        Catch ex As Exception
        End Try
    End Sub

    '*************************功能：关闭监视*****************************************
    Public Sub UninstallHooks()
        Try
            If MouseHookHandle <> 0 Then
                UnhookWindowsHookEx(MouseHookHandle)
                ' Zeroing after unhooking lets a later InstallHooks install this hook again.
                MouseHookHandle = 0
            End If
            If MessageHookHandle <> 0 Then
                UnhookWindowsHookEx(MessageHookHandle)
                MessageHookHandle = 0
            End If
            ' Runs after both hooks are removed, so no callback can set the flag for a loop that
            ' has stopped.
            StopPumpThread()
        Catch ex As Exception
            MainFormAccess.Windows.ReportError()
        End Try
    End Sub
    '*************************功能：定义的回调函数**********************************
    Private Function MouseHookProc(ByVal nCode As Integer, ByVal wParam As Integer, ByVal lParam As IntPtr) As Integer
        ' Negative codes must go straight to the next hook without any processing.
        If nCode < 0 Then Return CallNextHookEx(MouseHookHandle, nCode, wParam, lParam)
        If nCode = 0 Then
            ' Only the action code with a wParam of &H20A sets the flag; all other mouse events
            ' just pass through.
            If wParam = &H20A Then
                NeedsRedraw = True
            End If
        End If
        Return CallNextHookEx(MouseHookHandle, nCode, wParam, lParam)
    End Function
    '*************************功能：定义的回调函数**********************************
    Private Function MessageHookProc(ByVal nCode As Integer, ByVal wParam As Integer, ByVal lParam As IntPtr) As Integer
        Dim result As Integer = 0
        If nCode < 0 Then Return CallNextHookEx(MessageHookHandle, nCode, wParam, lParam)
        If nCode <> 0 Then Return CallNextHookEx(MessageHookHandle, nCode, wParam, lParam)
        Try
            Dim a As MessageData = Nothing
            ' If the pointer yields Nothing, a default structure is used, whose Message of 0
            ' matches neither value tested below.
            Dim a1 As Object = Marshal.PtrToStructure(lParam, GetType(MessageData))
            If IsNothing(a1) Then
                a = New MessageData
            Else
                a = CType(a1, MessageData)
            End If
            ' A Message of 276 or 277 requests a redraw; the event is still passed to the next
            ' hook afterwards.
            If a.Message = 276 Or a.Message = 277 Then
                NeedsRedraw = True
                result = 0
            End If
        Catch ex As Exception
        End Try
        Return CallNextHookEx(MessageHookHandle, nCode, wParam, lParam)
    End Function
    '****************************功能：开启线程监控***************************************
    Private Sub StartPumpThread()
        Try
            If PumpThread Is Nothing Then
                ' Clearing the flag first means events from before this start do not trigger a
                ' draw.
                NeedsRedraw = False
                PumpThread = New System.Threading.Thread(AddressOf PumpLoop)
                ' As a background thread, it does not keep the process alive on exit.
                PumpThread.IsBackground = True
                PumpThread.Start()
            End If
        Catch ex As Exception
            MainFormAccess.Windows.ReportError()
        End Try
    End Sub
    Private Sub PumpLoop()
        Try
            While (True)
                System.Threading.Thread.Sleep(1)
                Try
                If NeedsRedraw Then
                    ' The flag is cleared before drawing, so a request that arrives during DrawJGD
                    ' causes one more pass. For example, two wheel events within the same 1 ms
                    ' sleep cause a single draw.
                    NeedsRedraw = False
                    Call EXCEL必备工具箱.OverlayRenderer.DrawJGD()
                End If
                Catch ex As Exception
                End Try
            End While
        Catch ex As Exception
        End Try
    End Sub
    '****************************功能：关闭线程监控***************************************
    Private Sub StopPumpThread()
        Try
            If PumpThread Is Nothing Then Exit Sub
            PumpThread.Abort()
            ' Setting the field to Nothing lets StartPumpThread create a new thread later.
            PumpThread = Nothing
        Catch ex As Exception
            MainFormAccess.Windows.ReportError()
        End Try
    End Sub

End Module
End Namespace
