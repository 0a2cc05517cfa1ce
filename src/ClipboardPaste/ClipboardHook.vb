' Installs a keyboard hook on the calling thread that watches for one configurable key and, when
' it is pressed, pastes the clipboard into the Excel selection as values only. InstallHook
' registers KeyboardProc. On each keystroke, KeyboardProc reads two registry settings, turns the
' second into a virtual-key code, and then either handles the key itself or passes it to the next
' hook. The two methods share hookHandle and the busy flag.
Imports System.Windows.Forms
Imports Excel = Microsoft.Office.Interop.Excel
Imports ResourceStrings
Imports ExcelUtilities
Imports AddInContext

Namespace ClipboardPaste
    '粘贴时转数值
    Friend Module ClipboardHook
        Private Const WH_KEYBOARD As Integer = 2
        ''' <summary>
        ''' Keeps the delegate referenced while the hook is installed, so the garbage collector
        ''' cannot free it while user32 still calls through it.
        ''' </summary>
        Private hookProc As HookProcedure = Nothing
        ''' <summary>
        ''' Nonzero only while a hook is installed, and also passed to CallNextHookEx.
        ''' </summary>
        Private hookHandle As Integer
        ''' <summary>
        ''' Set during a paste, so a repeat press that arrives meanwhile is passed on instead of
        ''' starting a second paste.
        ''' </summary>
        Private busy As Boolean = False

        Private Delegate Function HookProcedure(ByVal code As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

        Private Declare Function GetCurrentThreadId Lib "kernel32.dll" () As UInteger

        Private Declare Function SetWindowsHookEx Lib "user32.dll" (ByVal p0 As Integer, ByVal p1 As HookProcedure, ByVal p2 As Integer, ByVal p3 As UInteger) As Integer

        Private Declare Function UnhookWindowsHookEx Lib "user32.dll" (ByVal p0 As Integer) As Boolean

        Private Declare Function CallNextHookEx Lib "user32.dll" (ByVal p0 As Integer, ByVal p1 As Integer, ByVal p2 As Integer, ByVal p3 As Integer) As Integer

        Public Sub InstallHook()
            Dim threadId As UInteger
            threadId = GetCurrentThreadId()
            ' Removing any earlier hook first means repeated calls leave only one hook active.
            If hookHandle <> 0 Then
                UnhookWindowsHookEx(hookHandle)
                hookHandle = 0
            End If
            hookProc = New HookProcedure(AddressOf KeyboardProc)
            ' A module handle of 0 together with a thread id makes this a thread-local hook on the
            ' calling thread.
            hookHandle = SetWindowsHookEx(WH_KEYBOARD, hookProc, 0, threadId)
        End Sub

        Private Function KeyboardProc(ByVal code As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
            Dim result As Integer
            Dim setting As String
            Dim target As Excel.Range
            Dim app As Excel.Application
            Try
                ' Only code 0 (HC_ACTION) carries a keystroke to act on, so every other code goes
                ' straight to the next hook.
                If code <> 0 Then
                    result = CallNextHookEx(hookHandle, code, wParam, lParam)
                    Return result
                End If
                setting = WorkbookUtilities.ReadRegistryValue(StringResources.GetString(24918))
                ' When the first setting equals the stored value, the feature is off and every key
                ' falls through to CallNextHookEx.
                If setting <> StringResources.GetString(24966) Then
                    setting = WorkbookUtilities.ReadRegistryValue(StringResources.GetString(27168))
                    If setting = "" Then
                        setting = StringResources.GetString(27222)
                    End If
                    ' The first character is dropped and the rest must parse as an integer n. The
                    ' key is 111 + n, so n = 1 gives 112 (the Win32 VK_F1 code) and n = 12 gives
                    ' 123 (VK_F12).
                    setting = Right(setting, Len(setting) - 1)
                    Dim keyCode As Integer = 111 + CInt(setting)
                    ' A positive lParam means bit 31 is clear, so this is a key-down and not a
                    ' release, and one press triggers one paste.
                    If wParam = keyCode And lParam > 0 Then
                        If Not busy Then
                            busy = True
                            If Len(Clipboard.GetText()) = 0 Then
                                MsgBox(StringResources.GetString(27230), MsgBoxStyle.Information, StringResources.GetString(17154))
                            Else
                                app = WorkbookUtilities.ExcelApp
                                If TypeName(app.Selection) = StringResources.GetString(17456) Then
                                    target = CType(CallByName(WorkbookUtilities.ExcelApp.Selection, StringResources.GetString(22020), CallType.Get, 1), Excel.Range)
                                    Dim sheet As Excel.Worksheet = CType(WorkbookUtilities.ExcelApp.ActiveSheet, Excel.Worksheet)
                                    ' Extends from the selection's first cell to the sheet's last
                                    ' row and column. For a start at row 3, column 2 on a 1048576
                                    ' x 16384 sheet, that is 1048574 rows by 16383 columns, which
                                    ' covers anything the paste can overwrite.
                                    target = target.Resize(sheet.Rows.Count - target.Row + 1, sheet.Columns.Count - target.Column + 1)
                                    ' The snapshot must be taken before PasteSpecial, so that
                                    ' CommitBackup records the cells as they were.
                                    SheetExport.ExcelSheetExporter.BackupRange(target)
                                    app.Selection.PasteSpecial(Paste:=Excel.XlPasteType.xlPasteValues)
                                    SheetExport.ExcelSheetExporter.CommitBackup(StringResources.GetString(27404))
                                End If
                                app = Nothing
                            End If
                            busy = False
                            ' Returning nonzero discards the keystroke, so Excel never receives
                            ' the key itself.
                            result = 1
                            Return result
                        End If
                    End If
                End If
            Catch ex As Exception
                busy = False
                ' Errors numbered 0 or 5 let the key pass on, while any other error restores
                ' Excel's state and swallows the key.
                If Not (Err.Number = 0 Or Err.Number = 5) Then
                    WorkbookUtilities.RestoreExcelState()
                    result = 1
                    Return result
                End If
            End Try
            Return CallNextHookEx(hookHandle, code, wParam, lParam)
        End Function

    End Module
End Namespace
