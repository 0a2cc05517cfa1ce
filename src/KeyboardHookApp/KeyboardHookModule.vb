' Installs a keyboard hook on the calling thread that watches for one configurable key, optionally
' with one modifier. When that key is pressed it pastes the clipboard into the active Excel
' selection instead of letting the key through. InstallHook must run on the thread whose
' keystrokes are to be watched; it stores the delegate and handle that KeyboardHookProc uses to
' forward every message it does not consume. Settings are read afresh on each key event, so
' changes apply without reinstalling, and the shared _isProcessing flag stops a second paste from
' starting while one is running.
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.CompilerServices
Imports ExcelExport
Imports SheetExport
Imports WindowHooks

Namespace KeyboardHookApp
Module KeyboardHookModule
    Public Delegate Function HookProcedure(ByVal nCode As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    ''' <summary>
    ''' Kept in a field so the delegate stays reachable while unmanaged code holds the callback; a
    ''' local would become collectable after InstallHook returns.
    ''' </summary>
    Private _hookProc As HookProcedure
    ''' <summary>
    ''' Zero means no hook is installed; every forwarding call passes this handle to CallNextHookEx.
    ''' </summary>
    Private _hookHandle As Integer
    ''' <summary>
    ''' True only while a paste runs; cleared both after it finishes and in the Catch block.
    ''' </summary>
    Private _isProcessing As Boolean

    <System.Runtime.InteropServices.DllImport("kernel32.dll", EntryPoint:="GetCurrentThreadId")>
    Private Function GetCurrentThreadId() As UInteger
    End Function

    <System.Runtime.InteropServices.DllImport("user32.dll", EntryPoint:="SetWindowsHookEx")>
    Private Function SetWindowsHookEx(ByVal idHook As Integer, ByVal lpfn As HookProcedure, ByVal hMod As Integer, ByVal dwThreadId As UInteger) As Integer
    End Function

    <System.Runtime.InteropServices.DllImport("user32.dll", EntryPoint:="UnhookWindowsHookEx")>
    Private Function UnhookWindowsHookEx(ByVal hhk As Integer) As Boolean
    End Function

    <System.Runtime.InteropServices.DllImport("user32.dll", EntryPoint:="CallNextHookEx")>
    Private Function CallNextHookEx(ByVal hhk As Integer, ByVal nCode As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    End Function

    Private Declare Function GetActiveWindow Lib "user32" () As Integer

    Private Declare Function SetActiveWindow Lib "user32" (ByVal hwnd As Integer) As Integer

    Private Declare Function IsWindow Lib "user32" (ByVal hwnd As Integer) As Integer

    Public Sub InstallHook()
        ' The hook sees only messages for this thread, so the caller's thread decides which
        ' keystrokes are watched.
        Dim threadId As UInteger = GetCurrentThreadId()
        ' Removes an earlier hook first so repeated installs never leave two callbacks running.
        If _hookHandle <> 0 Then
            UnhookWindowsHookEx(_hookHandle)
            _hookHandle = 0
        End If
        _hookProc = New HookProcedure(AddressOf KeyboardHookProc)
        ' Hook type 2 is WH_KEYBOARD; a zero module with a thread id gives a hook local to this
        ' process.
        _hookHandle = SetWindowsHookEx(2, _hookProc, 0, threadId)
    End Sub

    Private Function KeyboardHookProc(ByVal nCode As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
        Try
            ' Only nCode 0 (HC_ACTION) may be acted on; any other code is forwarded unchanged.
            If nCode <> 0 Then
                Return CallNextHookEx(_hookHandle, nCode, wParam, lParam)
            End If

            Dim hookSetting As String = AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(434750))
            Dim keyCode As Integer = 0
            ' For WH_KEYBOARD, bit 31 of lParam is the transition state, so a positive lParam
            ' means a key-down event.
            If lParam > 0 Then
                If WindowHookManager._activeTabForm IsNot Nothing Then
                    ' When the tab form itself is active and its parent is still a valid window,
                    ' focus is moved to the parent.
                    If New IntPtr(GetActiveWindow()) = WindowHookManager._activeTabForm.Handle AndAlso IsWindow(WindowHookManager._activeTabForm.ParentHandle) <> 0 Then
                        SetActiveWindow(WindowHookManager._activeTabForm.ParentHandle)
                    End If
                End If
            End If

            ' The hook does nothing when this setting holds the given value, and key-up events
            ' never reach the paste.
            If hookSetting <> ResourceStrings.StringTable.GetString(2462) AndAlso lParam > 0 Then
                Dim modifierName As String = AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(434798))
                ' This setting value is treated the same as having no modifier.
                If modifierName = ResourceStrings.StringTable.GetString(434854) Then
                    modifierName = ""
                End If
                Dim keyName As String = AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(434870))
                ' An empty key setting falls back to the name that maps to keyCode 114 below.
                If keyName = "" Then
                    keyName = ResourceStrings.StringTable.GetString(17904)
                End If

                ' Names map to virtual key codes, F1 to F12 as 112 to 123; a name that matches no
                ' case leaves keyCode at 0.
                Select Case keyName
                    Case ResourceStrings.StringTable.GetString(32546)
                        keyCode = 112
                    Case ResourceStrings.StringTable.GetString(17768)
                        keyCode = 113
                    Case ResourceStrings.StringTable.GetString(17904)
                        keyCode = 114
                    Case ResourceStrings.StringTable.GetString(18000)
                        keyCode = 115
                    Case ResourceStrings.StringTable.GetString(18096)
                        keyCode = 116
                    Case ResourceStrings.StringTable.GetString(18184)
                        keyCode = 117
                    Case ResourceStrings.StringTable.GetString(18280)
                        keyCode = 118
                    Case ResourceStrings.StringTable.GetString(18360)
                        keyCode = 119
                    Case ResourceStrings.StringTable.GetString(18448)
                        keyCode = 120
                    Case ResourceStrings.StringTable.GetString(22334)
                        keyCode = 121
                    Case ResourceStrings.StringTable.GetString(22364)
                        keyCode = 122
                    Case ResourceStrings.StringTable.GetString(113808)
                        keyCode = 123
                    ' String ranges compare as text, so a single digit or letter takes its
                    ' character code; for example "7" gives Asc 55.
                    Case CStr(0) To CStr(9), ResourceStrings.StringTable.GetString(22204) To ResourceStrings.StringTable.GetString(56684)
                        keyCode = Asc(keyName)
                    Case ResourceStrings.StringTable.GetString(26246)
                        keyCode = 32
                    Case ResourceStrings.StringTable.GetString(434926)
                        keyCode = 13
                End Select

                ' wParam carries the virtual key code, so every other key is passed on untouched.
                If wParam <> keyCode Then
                    Return CallNextHookEx(_hookHandle, nCode, wParam, lParam)
                End If

                Dim modifierPressed As Boolean
                ' ModifierKeys must equal exactly one key, so holding Ctrl+Shift when the setting
                ' asks for Ctrl counts as not pressed.
                If modifierName <> "" Then
                    modifierPressed = False
                    If modifierName = ResourceStrings.StringTable.GetString(434934) Then
                        If System.Windows.Forms.Control.ModifierKeys = System.Windows.Forms.Keys.Control Then
                            modifierPressed = True
                        End If
                    ElseIf modifierName = ResourceStrings.StringTable.GetString(434946) Then
                        If System.Windows.Forms.Control.ModifierKeys = System.Windows.Forms.Keys.Alt Then
                            modifierPressed = True
                        End If
                    ElseIf modifierName = ResourceStrings.StringTable.GetString(197916) Then
                        If System.Windows.Forms.Control.ModifierKeys = System.Windows.Forms.Keys.Shift Then
                            modifierPressed = True
                        End If
                    End If
                    If Not modifierPressed Then
                        Return CallNextHookEx(_hookHandle, nCode, wParam, lParam)
                    End If
                End If

                ' While a paste is already running, the key falls through to CallNextHookEx at the
                ' end.
                If Not _isProcessing Then
                    ' When blocked, this returns 0 without pasting and without calling the next
                    ' hook.
                    If CBool(WindowHookManager.IsBlocked(0)) Then
                        Return 0
                    End If
                    _isProcessing = True
                    ' An empty clipboard shows a message box instead of pasting, yet the key is
                    ' still consumed.
                    If Len(System.Windows.Forms.Clipboard.GetText()) <> 0 Then
                        Dim excelApp As Microsoft.Office.Interop.Excel.Application = AddinGlobals.ExcelApp
                        If excelApp.Workbooks.Count > 0 Then
                            If TypeName(excelApp.Selection) = ResourceStrings.StringTable.GetString(8906) Then
                                ' Takes a late-bound member of the selection with argument 1 and
                                ' casts it to a Range.
                                Dim targetRange As Microsoft.Office.Interop.Excel.Range = CType(NewLateBinding.LateGet(AddinGlobals.ExcelApp.Selection, Nothing, ResourceStrings.StringTable.GetString(125292), New Object() {1}, Nothing, Nothing, Nothing), Microsoft.Office.Interop.Excel.Range)
                                Dim sheet As Microsoft.Office.Interop.Excel.Worksheet = CType(AddinGlobals.ExcelApp.ActiveSheet, Microsoft.Office.Interop.Excel.Worksheet)
                                ' Stretches the range to the sheet's last row and column; on a
                                ' 100-row, 50-column sheet, a start at row 3, column 2 gives 98
                                ' rows by 49 columns.
                                targetRange = targetRange.Resize(sheet.Rows.Count - targetRange.Row + 1, sheet.Columns.Count - targetRange.Column + 1)
                                ExcelSheetExporter.PrepareRange(targetRange)
                                Dim formats As String() = System.Windows.Forms.Clipboard.GetDataObject().GetFormats()
                                If formats.Length > 0 Then
                                    ' Any of these three formats triggers a values-only paste into
                                    ' the selection; the next branch calls the sheet with two
                                    ' named arguments, and anything else makes a call with no
                                    ' arguments.
                                    If formats.Contains(ResourceStrings.StringTable.GetString(434956)) OrElse formats.Contains(ResourceStrings.StringTable.GetString(434970)) OrElse formats.Contains(ResourceStrings.StringTable.GetString(434984)) Then
                                        NewLateBinding.LateCall(AddinGlobals.ExcelApp.Selection, Nothing, ResourceStrings.StringTable.GetString(38120), New Object() {Microsoft.Office.Interop.Excel.XlPasteType.xlPasteValues}, New String() {ResourceStrings.StringTable.GetString(38148)}, Nothing, Nothing, True)
                                    ElseIf formats.Contains(ResourceStrings.StringTable.GetString(435000)) Then
                                        NewLateBinding.LateCall(excelApp.ActiveSheet, Nothing, ResourceStrings.StringTable.GetString(38120), New Object() {ResourceStrings.StringTable.GetString(80292), True}, New String() {ResourceStrings.StringTable.GetString(435026), ResourceStrings.StringTable.GetString(435042)}, Nothing, Nothing, True)
                                    Else
                                        NewLateBinding.LateCall(excelApp.ActiveSheet, Nothing, ResourceStrings.StringTable.GetString(38148), New Object() {}, Nothing, Nothing, Nothing, True)
                                    End If
                                End If
                                ExcelSheetExporter.ShowStatus(ResourceStrings.StringTable.GetString(420760))
                            End If
                        End If
                        ' Drops the local reference to the Excel application once the paste is
                        ' done.
                        excelApp = Nothing
                    Else
                        MsgBox(ResourceStrings.StringTable.GetString(420792), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    End If
                    _isProcessing = False
                    ' Returning 1 swallows the key so the focused window never receives it.
                    Return 1
                End If
            End If
        Catch ex As System.Exception
            _isProcessing = False
            ' Errors numbered 0 or 5 fall through to forwarding the key; any other error is
            ' reported and the key is consumed.
            If Not (Err.Number = 0 Or Err.Number = 5) Then
                AddinGlobals.ReportError()
                Return 1
            End If
        End Try
        ' Every path that neither consumes nor blocks the key ends here, passing it to the next
        ' hook.
        Return CallNextHookEx(_hookHandle, nCode, wParam, lParam)
    End Function

End Module
End Namespace
