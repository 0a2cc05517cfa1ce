' Installs a keyboard hook on the calling thread and, when the configured function key goes down,
' pastes the clipboard into the selected Excel range. InstallHook must run on the thread whose
' keystrokes are to be watched. It keeps the delegate and the hook handle in module fields, and
' the hook procedure reuses those fields for CallNextHookEx. On each keystroke the hook procedure
' reads the settings and picks a paste call by clipboard format, while a Boolean field keeps a
' second paste from starting during the first.
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Imports Microsoft.VisualBasic.CompilerServices
Imports AddinGlobals
Imports ToolboxForms
Imports ToolboxUtilities
Imports ProtectedStrings

Namespace ExcelHooks
''' <summary>
''' 键盘钩子：按下设定的功能键时，把剪贴板内容粘贴到选中的单元格
''' </summary>
Friend Module KeyboardHookModule

    ''' <summary>
    ''' Keeps the delegate referenced while the hook is installed; native code holds only a function
    ''' pointer, so a collected delegate would leave the hook calling freed memory.
    ''' </summary>
    Private HOOK_COUNT As HookProcedure = Nothing
    ''' <summary>
    ''' Handle returned by SetWindowsHookEx; 0 means no hook is installed or installation failed.
    ''' </summary>
    Private HOOK_COUNT_2 As Integer
    ''' <summary>
    ''' Re-entry guard: it is True while a paste runs, so another hot-key press during that time
    ''' falls through to the next hook.
    ''' </summary>
    Private Debug模式 As Boolean = False

    <DllImport("kernel32.dll")>
    Private Function GetCurrentThreadId() As UInteger
    End Function

    <DllImport("user32.dll")>
    Private Function SetWindowsHookEx(ByVal idHook As Integer, ByVal lpfn As HookProcedure, ByVal hMod As Integer, ByVal dwThreadId As UInteger) As Integer
    End Function

    <DllImport("user32.dll")>
    Private Function UnhookWindowsHookEx(ByVal hHook As Integer) As Boolean
    End Function

    <DllImport("user32.dll")>
    Private Function CallNextHookEx(ByVal hHook As Integer, ByVal nCode As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    End Function

    Private Declare Function GetActiveWindow Lib "user32" () As Integer
    Private Declare Function SetActiveWindow Lib "user32" (ByVal 窗体句柄 As Integer) As Integer
    Private Declare Function IsWindow Lib "user32" (ByVal hWnd As Integer) As Integer

    ''' <summary>
    ''' 安装当前线程的键盘钩子
    ''' </summary>
    Public Sub InstallHook()
        Dim threadID As UInteger = GetCurrentThreadId()

        ' Removes the earlier hook first, so calling InstallHook again doesn't stack a second
        ' procedure.
        If HOOK_COUNT_2 <> 0 Then
            UnhookWindowsHookEx(HOOK_COUNT_2)
            HOOK_COUNT_2 = 0
        End If

        HOOK_COUNT = AddressOf 仅允许写不允许读

        ' Hook type 2 is WH_KEYBOARD; with no module handle and the current thread ID, only this
        ' thread's keyboard messages reach the procedure.
        HOOK_COUNT_2 = SetWindowsHookEx(2, HOOK_COUNT, 0, threadID)

    End Sub

    ''' <summary>
    ''' 键盘钩子处理函数
    ''' </summary>
    Private Function 仅允许写不允许读(ByVal 消息码 As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
        Dim hotKeyCode As Integer
        Dim app As Excel.Application
        Dim formats As String()
        Dim settingText As String
        Dim target As Excel.Range
        Dim sheet As Excel.Worksheet
        Try
            ' Only code 0 (HC_ACTION) is handled; every other code goes straight down the chain.
            If 消息码 <> 0 Then
                Return CallNextHookEx(HOOK_COUNT_2, 消息码, wParam, lParam)
            End If

            settingText = ToolboxState.ReadSetting(CStr(GetResourceObject(345164)))
            hotKeyCode = 0

            ' A positive lParam means its top bit, the transition flag, is clear, so the key is
            ' being pressed rather than released.
            If lParam > 0 Then
                If FormState.MultiTab IsNot Nothing Then
                    If New IntPtr(GetActiveWindow()) = FormState.MultiTab.Handle Then
                        If IsWindow(FormState.MultiTab.ParentHandle) <> 0 Then
                            SetActiveWindow(FormState.MultiTab.ParentHandle)
                        End If
                    End If
                End If
            End If

            If settingText <> StringTable.GetString(6864) Then
                settingText = ToolboxState.ReadSetting(CStr(GetResourceObject(335898)))
                If settingText = "" Then
                    settingText = CStr(GetResourceObject(106172))
                End If
                ' Drops the first character and treats the rest as a number; 111 plus that number
                ' is the virtual-key code of that function key. For example, F5 leaves 5, and 111
                ' + 5 = 116, which is VK_F5. A non-numeric remainder makes CInt throw into the
                ' Catch block.
                settingText = Right(settingText, Len(settingText) - 1)
                hotKeyCode = 111 + CInt(settingText)

                If wParam = hotKeyCode And lParam > 0 Then
                    If Not Debug模式 Then
                        ' Returning 0 without CallNextHookEx lets the key reach Excel but skips
                        ' later hooks.
                        If CBool(FormState.GetOption(0)) Then
                            Return 0
                        End If

                        Debug模式 = True
                        If Len(System.Windows.Forms.Clipboard.GetText()) = 0 Then
                            MsgBox(StringTable.GetString(335984), MsgBoxStyle.Information, GetResourceObject(1938))
                        Else
                            app = ToolboxState.ExcelApplication
                            If app.Workbooks.Count > 0 Then
                                If TypeName(app.Selection) = CStr(GetResourceObject(2794)) Then
                                    target = CType(NewLateBinding.LateGet(ToolboxState.ExcelApplication.Selection, Nothing, StringTable.GetString(63358), New Object() {1}, Nothing, Nothing, Nothing), Excel.Range)
                                    sheet = CType(ToolboxState.ExcelApplication.ActiveSheet, Excel.Worksheet)
                                    ' Extends the block from the first cell to the sheet's last
                                    ' row and column. On a sheet of 100 rows and 10 columns, a
                                    ' first cell at row 3, column 2 gives 98 rows by 9 columns.
                                    target = target.Resize(sheet.Rows.Count - target.Row + 1, sheet.Columns.Count - target.Column + 1)
                                    RangeTools.PrepareRange(target)

                                    formats = System.Windows.Forms.Clipboard.GetDataObject().GetFormats()
                                    ' With no clipboard formats nothing is pasted, yet the status
                                    ' message below is still shown.
                                    If formats.Length > 0 Then
                                        If formats.Contains(CStr(GetResourceObject(345212))) OrElse formats.Contains(StringTable.GetString(345226)) OrElse formats.Contains(StringTable.GetString(345240)) Then
                                            NewLateBinding.LateCall(ToolboxState.ExcelApplication.Selection, Nothing, CStr(GetResourceObject(177978)), New Object() {Excel.XlPasteType.xlPasteValues}, New String() {StringTable.GetString(2616)}, Nothing, Nothing, True)
                                        ElseIf formats.Contains(StringTable.GetString(345256)) Then
                                            NewLateBinding.LateCall(app.ActiveSheet, Nothing, StringTable.GetString(177978), New Object() {StringTable.GetString(29556), True}, New String() {StringTable.GetString(345282), CStr(GetResourceObject(345298))}, Nothing, Nothing, True)
                                        Else
                                            NewLateBinding.LateCall(app.ActiveSheet, Nothing, StringTable.GetString(2616), New Object() {}, Nothing, Nothing, Nothing, True)
                                        End If
                                    End If
                                    RangeTools.ShowStatus(StringTable.GetString(335952))
                                End If
                            End If
                            app = Nothing
                        End If
                        Debug模式 = False
                        ' Returning 1 swallows the hot key, so Excel never receives it after the
                        ' paste.
                        Return 1
                    End If
                End If
            End If
        Catch ex As Exception
            ' Every error clears the guard. Errors 0 and 5 let the key fall through to the next
            ' hook. Any other error restores Excel's state and swallows the key.
            Debug模式 = False
            If Not (Err.Number = 0 Or Err.Number = 5) Then
                ToolboxState.RestoreExcelState()
                Return 1
            End If
        End Try
        Return CallNextHookEx(HOOK_COUNT_2, 消息码, wParam, lParam)
    End Function

    ''' <summary>
    ''' Returns the StringTable entry typed as Object, so callers wrap it in CStr.
    ''' </summary>
    Friend Function GetResourceObject(ByVal index As Integer) As Object
        Return StringTable.GetString(index)
    End Function

    Private Delegate Function HookProcedure(ByVal 消息码 As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
End Module
End Namespace
