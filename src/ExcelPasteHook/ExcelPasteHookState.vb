' Catches a chosen function-key press on Excel's own thread and pastes the clipboard into the
' active selection in a way that depends on the clipboard's formats. InstallHook registers
' KeyboardHookCallback, which decides on each key event whether to act and whether to swallow the
' key. Before pasting, the cells that could change are saved with UndoManager so the paste can be
' undone, and the action is logged. The isPasting flag is shared state that keeps a repeated key
' event from starting a second paste while one is running.
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.CompilerServices
Imports Excel = Microsoft.Office.Interop.Excel
Imports StringResources
Imports AddInHost
Imports FormRegistry
Imports UndoSupport

Namespace ExcelPasteHook
Module ExcelPasteHookState
    <DllImport("kernel32.dll")>
    Private Function GetCurrentThreadId() As UInteger
    End Function
    Private Delegate Function KeyboardHookProc(code As Integer, wParam As Integer, lParam As Integer) As Integer

    <DllImport("user32.dll")>
    Private Function SetWindowsHookEx(idHook As Integer, lpfn As KeyboardHookProc, hmod As Integer, dwThreadId As UInteger) As Integer
    End Function

    <DllImport("user32.dll")>
    Private Function UnhookWindowsHookEx(hHook As Integer) As Boolean
    End Function
    <DllImport("user32.dll")>
    Private Function CallNextHookEx(idHook As Integer, code As Integer, wParam As Integer, lParam As Integer) As Integer
    End Function
    Private Declare Function GetActiveWindow Lib "user32" () As Integer
    Private Declare Function SetActiveWindow Lib "user32" (ByVal Hwnd As Integer) As Integer
    Private Declare Function IsWindow Lib "user32" (ByVal Hwnd As Integer) As Integer
    ''' <summary>
    ''' Holding the delegate in a field keeps it from being garbage-collected while native code
    ''' still calls it through the hook.
    ''' </summary>
    Private hookProc As KeyboardHookProc
    Private hookHandle As Integer
    Private isPasting As Boolean '标记

    ''' <summary>
    ''' Any earlier hook is removed first, so calling this again replaces the hook rather than
    ''' stacking a second one.
    ''' </summary>
    Sub InstallHook()
        Dim threadId As UInteger = GetCurrentThreadId()
        If hookHandle <> 0 Then
            UnhookWindowsHookEx(hookHandle)
            hookHandle = 0
        End If
        hookProc = New KeyboardHookProc(AddressOf KeyboardHookCallback)
        ' The hook is bound to the current thread id with no module handle, so only events on this
        ' thread reach the callback.
        hookHandle = SetWindowsHookEx(2, hookProc, 0, threadId) '进行监听
    End Sub

    Private Function KeyboardHookCallback(code As Integer, wParam As Integer, lParam As Integer) As Integer
        Dim result As Integer
        Try
            ' Only code 0 is handled here; every other code, and every key that is not handled,
            ' goes on to CallNextHookEx at the end.
            If code = 0 Then
                Dim hotKey As String = CStr(LoadLocalizedText(ResourceLookup.GetString(382820)))
                Dim keyCode As Integer = 0
                ' lParam > 0 means its top bit is clear; only such events trigger the window
                ' switch and the paste.
                If lParam > 0 Then
                    If OpenForms.MultiTab IsNot Nothing Then
                        ' If the MultiTab form is the active window, activation moves to its
                        ' parent window, but only while that handle is still a valid window.
                        If New IntPtr(GetActiveWindow()) = OpenForms.MultiTab.Handle Then
                            If IsWindow(GetParentWindowHandle(OpenForms.MultiTab)) <> 0 Then
                                SetActiveWindow(OpenForms.MultiTab.ParentHandle)
                            End If
                        End If
                    End If
                End If
                ' If the first lookup gives the resource 3474 text, nothing happens here and the
                ' key passes on.
                If hotKey <> ResourceLookup.GetString(3474) Then
                    hotKey = CStr(LoadLocalizedText(GetLocalizedString(373494)))
                    If hotKey = "" Then
                        hotKey = ResourceLookup.GetString(3738)
                    End If
                    ' Dropping the first character leaves the numeric part, and 111 plus that
                    ' number is the key code, so "F5" gives 116.
                    hotKey = Right(hotKey, Len(hotKey) - 1)
                    keyCode = 111 + CInt(hotKey)
                    If wParam = keyCode And lParam > 0 Then
                        If Not isPasting Then
                            ' When flag 0 is set, 0 is returned without calling the next hook and
                            ' without setting isPasting.
                            If CBool(OpenForms.GetFlag(0)) Then
                                Return result
                            End If
                            isPasting = True
                            If Len(Clipboard.GetText()) <> 0 Then
                                Dim x As Excel.Application = ExcelHost.Application
                                If x.Workbooks.Count > 0 AndAlso TypeName(x.Selection) = ResourceLookup.GetString(790) Then
                                    Dim rng As Excel.Range = CType(CallByName(ExcelHost.Application.Selection, ResourceLookup.GetString(95792), CallType.Get, 1), Excel.Range)
                                    Dim validsheet As Excel.Worksheet = CType(ExcelHost.Application.ActiveSheet, Excel.Worksheet)
                                    ' The range is stretched from its first cell to the sheet's
                                    ' last row and column; a start at row 3 on a 1048576-row sheet
                                    ' covers 1048574 rows, so the undo copy holds every cell the
                                    ' paste could reach.
                                    rng = rng.Resize(validsheet.Rows.Count - rng.Row + 1, validsheet.Columns.Count - rng.Column + 1)
                                    UndoManager.SaveRange(rng)
                                    Dim formats As String() = Clipboard.GetDataObject().GetFormats()
                                    If formats.Length > 0 Then
                                        ' The first matching format group decides the call: three
                                        ' formats lead to a values-only paste on the selection, a
                                        ' fourth leads to a sheet call with two named arguments,
                                        ' and anything else leads to a plain sheet method.
                                        If formats.Contains(ResourceLookup.GetString(382868)) OrElse formats.Contains(CStr(GetLocalizedString(382882))) OrElse formats.Contains(CStr(GetLocalizedString(382896))) Then
                                            NewLateBinding.LateCall(ExcelHost.Application.Selection, Nothing, ResourceLookup.GetString(10078), New Object() {Excel.XlPasteType.xlPasteValues}, New String() {ResourceLookup.GetString(10106)}, Nothing, Nothing, True)
                                        ElseIf formats.Contains(CStr(GetLocalizedString(382912))) Then
                                            NewLateBinding.LateCall(x.ActiveSheet, Nothing, ResourceLookup.GetString(10078), New Object() {GetLocalizedString(52036), True}, New String() {CStr(GetLocalizedString(382938)), ResourceLookup.GetString(382954)}, Nothing, Nothing, True)
                                        Else
                                            CallByName(x.ActiveSheet, ResourceLookup.GetString(10106), CallType.Method)
                                        End If
                                    End If
                                    LogMessage(ResourceLookup.GetString(373548))
                                End If
                                x = Nothing
                            Else
                                ' An empty clipboard shows a message instead, and the key is still
                                ' swallowed below.
                                MsgBox(ResourceLookup.GetString(373580), MsgBoxStyle.Information, ResourceLookup.GetString(782))
                            End If
                            isPasting = False
                            ' Returning 1 without calling the next hook stops the key here, so
                            ' Excel never sees it.
                            result = 1
                            Return result
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' Every error resets the guard. Errors 0 and 5 let the key pass on to the next hook.
            ' Other errors swallow the key.
            isPasting = False
            If Not (Err.Number = 0 Or Err.Number = 5) Then
                ExcelHost.AddinGlobals.ReportError()
                result = 1
                Return result
            End If
        End Try
        result = CallNextHookEx(hookHandle, code, wParam, lParam)
        Return result
    End Function

    Function LoadLocalizedText(ByVal a As Object) As Object
        Return ExcelHost.LoadText(CStr(a))
    End Function

    Function GetParentWindowHandle(ByVal a As Object) As Integer
        ' The cast fails unless the object is a MultiTabForm.
        Return CType(a, EXCEL必备工具箱.MultiTabForm).ParentHandle
    End Function

    Function GetLocalizedString(ByVal a As Integer) As Object
        Return ResourceLookup.GetString(a)
    End Function

    Sub LogMessage(ByVal a As Object)
        UndoManager.Record(CStr(a))
    End Sub

End Module
End Namespace
