' Installs a keyboard hook on the calling thread and reacts to a configurable function key.
' InstallHook registers HookCallback. For each key event with nCode 0, HookCallback reads settings
' and may move focus back to the owner of the active tab form. On the chosen key, it works on the
' range from the selection's anchor to the sheet's last row and column. hookHandle links the two
' methods, and isBusy blocks re-entry.
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.CompilerServices
Imports Excel = Microsoft.Office.Interop.Excel

Namespace ExcelInputHookNamespace
    Partial Friend Module ExcelHookHelper
        ''' <summary>
        ''' Held in a module field so the garbage collector cannot collect the delegate while
        ''' Windows still holds a pointer to it.
        ''' </summary>
        Private hookDelegate As HookProcedure = Nothing
        ''' <summary>
        ''' 0 means no hook is installed.
        ''' </summary>
        Private hookHandle As Integer
        ''' <summary>
        ''' Set while a hotkey press is being handled, so a press arriving meanwhile goes on to the
        ''' next hook instead of repeating the work.
        ''' </summary>
        Private isBusy As Boolean = False

        <DllImport("kernel32.dll", EntryPoint:="GetCurrentThreadId")>
        Private Function GetCurrentThreadId() As UInteger
        End Function

        <DllImport("user32.dll", EntryPoint:="SetWindowsHookEx")>
        Private Function SetWindowsHookEx(ByVal idHook As Integer, ByVal lpfn As HookProcedure, ByVal hInstance As Integer, ByVal threadId As UInteger) As Integer
        End Function

        <DllImport("user32.dll", EntryPoint:="UnhookWindowsHookEx")>
        Private Function UnhookWindowsHookEx(ByVal idHook As Integer) As Boolean
        End Function

        <DllImport("user32.dll", EntryPoint:="CallNextHookEx")>
        Private Function CallNextHookEx(ByVal idHook As Integer, ByVal nCode As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
        End Function

        Private Declare Function GetActiveWindow Lib "user32" () As Integer
        Private Declare Function SetActiveWindow Lib "user32" (ByVal hwnd As Integer) As Integer
        Private Declare Function IsWindow Lib "user32" (ByVal hwnd As Integer) As Integer

        Sub New()
            StringDecoding.StringTableDecoder.Initialize()
            YBG33KFZsPG6pYJPjKn.gdT0f0Fby6YUMVwVwys.kLjw4iIsCLsZtxc4lksN0j()
            dZtp23F8KiCg07fPRXE.HYC2o9FnwceaC7OVG5s.umnG07TzEW6Rq()
        End Sub

        Public Sub InstallHook()
            Dim threadId As UInteger = GetCurrentThreadId()
            ' Removing any earlier hook first means a repeated call leaves one hook, not two that
            ' each act on every key.
            If hookHandle <> 0 Then
                UnhookWindowsHookEx(hookHandle)
                hookHandle = 0
            End If
            hookDelegate = New HookProcedure(AddressOf HookCallback)
            ' Type 2 is WH_KEYBOARD, and hInstance 0 with a thread id makes the hook local to this
            ' thread; a failed install leaves hookHandle at 0.
            hookHandle = SetWindowsHookEx(2, hookDelegate, 0, threadId) '安装钩子程序
        End Sub

        ''' <summary>
        ''' wParam carries the virtual-key code and lParam the key flags, and returning 1 swallows
        ''' the key instead of passing it on.
        ''' </summary>
        Private Function HookCallback(ByVal nCode As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
            Try
                If nCode <> 0 Then
                    Return CallNextHookEx(hookHandle, nCode, wParam, lParam)
                End If

                Dim hotKey As String = QuGILf6VGlHCrd0oC3.RlyWDkSZJ6Tv8LXPMD.ReadSetting(StringDecoding.StringTableDecoder.GetString(395278))
                Dim keyCode As Integer = 0

                '判断当前窗口是否是主窗口
                If lParam > 0 AndAlso zEPicx2oO25JPOtdt4.xYo1mwQYw1NLNVXL58.ActiveTabForm IsNot Nothing Then
                    If cFCZlhm42d4mRKfIljh.InvokeSlot(YHCMqNoIoV1JWV08P5l.InvokeSlot(GetActiveWindow(), YHCMqNoIoV1JWV08P5l.dsMowfRfXG), TaskPriority.InvokeSlot(zEPicx2oO25JPOtdt4.xYo1mwQYw1NLNVXL58.ActiveTabForm, TaskPriority.AucoY8S5Fu), cFCZlhm42d4mRKfIljh.rKjmMAt6Yy) Then
                        ' IsWindow guards against a ParentHandle whose window has already been
                        ' destroyed before focus is moved to it.
                        If IsWindow(CType(zEPicx2oO25JPOtdt4.xYo1mwQYw1NLNVXL58.ActiveTabForm, EXCEL必备工具箱.MultiTabForm).ParentHandle) <> 0 Then
                            SetActiveWindow(CType(zEPicx2oO25JPOtdt4.xYo1mwQYw1NLNVXL58.ActiveTabForm, EXCEL必备工具箱.MultiTabForm).ParentHandle)
                        End If
                    End If
                End If

                ' Hotkey handling runs only when the first setting differs from this fixed value;
                ' otherwise every key goes on to the next hook.
                If hotKey <> StringDecoding.StringTableDecoder.GetString(10188) Then
                    hotKey = QuGILf6VGlHCrd0oC3.RlyWDkSZJ6Tv8LXPMD.ReadSetting(StringDecoding.StringTableDecoder.GetString(382630))
                    If hotKey = "" Then
                        hotKey = StringDecoding.StringTableDecoder.GetString(10452)
                    End If
                    hotKey = I4ud0pS0gLJGgXULGIk.InvokeSlot(hotKey, ScreenRegion.InvokeSlot(hotKey, ScreenRegion.Top) - 1, I4ud0pS0gLJGgXULGIk.QtvS77REts)
                    ' Windows numbers F1 as 112, so adding 111 to the extracted number gives the
                    ' function-key code: a value of 5 yields 116, the code of F5.
                    keyCode = 111 + ScreenRegion.InvokeSlot(hotKey, ScreenRegion.Bottom)

                    ' lParam > 0 means bit 31, the transition bit, is clear, so only the key-down
                    ' message fires and the key release does not repeat the action.
                    If wParam = keyCode And lParam > 0 Then
                        If Not isBusy Then
                            ' Returns 0 at once, skipping CallNextHookEx and all the work below;
                            ' isBusy is not yet set at this point, so nothing needs resetting.
                            If PaymentStatus.InvokeSlot(zEPicx2oO25JPOtdt4.xYo1mwQYw1NLNVXL58.xBuD7tmNgl(0), PaymentStatus.Refunded) Then
                                Return 0
                            End If

                            isBusy = True
                            If ScreenRegion.InvokeSlot(LcDUh0ErMJQkH9dHJCj.InvokeSlot(LcDUh0ErMJQkH9dHJCj.KrB7Jcs872), ScreenRegion.Top) <> 0 Then
                                Dim app As Excel.Application = QuGILf6VGlHCrd0oC3.RlyWDkSZJ6Tv8LXPMD.ExcelApp
                                ' With no open workbook nothing is done, but the key is still
                                ' swallowed by the return of 1 below.
                                If app.Workbooks.Count > 0 Then
                                    If ruuD3mbXT2VFam8wrgZ.InvokeSlot(J7XYsJo7uo1YiclZDt.InvokeSlot(app.Selection, J7XYsJo7uo1YiclZDt.dx1deilTD), ruuD3mbXT2VFam8wrgZ.Lf9bpMjYvK) = StringDecoding.StringTableDecoder.GetString(3324) Then
                                        Dim target As Excel.Range = CType(CallByName(QuGILf6VGlHCrd0oC3.RlyWDkSZJ6Tv8LXPMD.ExcelApp.Selection, StringDecoding.StringTableDecoder.GetString(102422), CallType.Get, 1), Excel.Range)
                                        Dim worksheet As Excel.Worksheet = CType(QuGILf6VGlHCrd0oC3.RlyWDkSZJ6Tv8LXPMD.ExcelApp.ActiveSheet, Excel.Worksheet)
                                        ' On a sheet of 100 rows and 10 columns, an anchor at row
                                        ' 3, column 2 becomes 98 rows by 9 columns, ending at row
                                        ' 100, column 10.
                                        target = target.Resize(worksheet.Rows.Count - target.Row + 1, worksheet.Columns.Count - target.Column + 1)
                                        FNxuGc0JSVdJrIUPO9.xegQlgDOn7RTUGdNb8.NbM4WfOkKSc(target)

                                        Dim items As String() = d8pNEE3pC2YHfnu3Kcp.InvokeSlot(TLEVbw7KWygcLjUUZsX.InvokeSlot(TLEVbw7KWygcLjUUZsX.QcP783MXNP), d8pNEE3pC2YHfnu3Kcp.S4m7OaDNpr)
                                        ' An empty list skips all three branches. Otherwise, any
                                        ' of three entries picks a late-bound call on the
                                        ' selection with xlPasteValues as a named argument. A
                                        ' fourth entry picks the same member on the active sheet
                                        ' with two named arguments, and with none of them a sheet
                                        ' member is called with no arguments.
                                        If items.Length > 0 Then
                                            If items.Contains(StringDecoding.StringTableDecoder.GetString(395326)) OrElse items.Contains(StringDecoding.StringTableDecoder.GetString(395340)) OrElse items.Contains(StringDecoding.StringTableDecoder.GetString(395354)) Then
                                                NewLateBinding.LateCall(QuGILf6VGlHCrd0oC3.RlyWDkSZJ6Tv8LXPMD.ExcelApp.Selection, Nothing, StringDecoding.StringTableDecoder.GetString(16738), New Object() {Excel.XlPasteType.xlPasteValues}, New String() {StringDecoding.StringTableDecoder.GetString(16766)}, Nothing, Nothing, True)
                                            ElseIf items.Contains(StringDecoding.StringTableDecoder.GetString(395370)) Then
                                                NewLateBinding.LateCall(app.ActiveSheet, Nothing, StringDecoding.StringTableDecoder.GetString(16738), New Object() {StringDecoding.StringTableDecoder.GetString(58514), True}, New String() {StringDecoding.StringTableDecoder.GetString(395396), StringDecoding.StringTableDecoder.GetString(395412)}, Nothing, Nothing, True)
                                            Else
                                                CallByName(app.ActiveSheet, StringDecoding.StringTableDecoder.GetString(16766), CallType.Method)
                                            End If
                                        End If
                                        FNxuGc0JSVdJrIUPO9.xegQlgDOn7RTUGdNb8.ECv4WKfsG4a(StringDecoding.StringTableDecoder.GetString(382684))
                                    End If
                                End If
                                app = Nothing
                            Else
                                MsgBox(StringDecoding.StringTableDecoder.GetString(382716), MsgBoxStyle.Information, StringDecoding.StringTableDecoder.GetString(1614))
                            End If
                            ' Cleared before returning so the next press of the hotkey is
                            ' accepted.
                            isBusy = False
                            Return 1
                        End If
                    End If
                End If
            Catch ex As Exception
                isBusy = False
                ' Err.Number 0 or 5 lets the key continue to the next hook; any other error runs
                ' the handler below and swallows the key.
                If Not (Err.Number = 0 Or Err.Number = 5) Then
                    QuGILf6VGlHCrd0oC3.RlyWDkSZJ6Tv8LXPMD.tYOUajCXO2C()
                    Return 1
                End If
            End Try
            Return CallNextHookEx(hookHandle, nCode, wParam, lParam)
        End Function
    End Module
End Namespace
