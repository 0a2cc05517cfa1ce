' Watches key presses on the Excel thread and, when a configured key is pressed, pastes the
' clipboard into the active sheet. InstallHook must run first: it registers KeyboardProc as a
' thread keyboard hook, and the hook handle it stores is passed on to CallNextHookEx. On each key
' press KeyboardProc may also hand activation from the active tab form back to its parent window.
' isRunning is shared state that blocks re-entry while a paste or message box is in progress.
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.CompilerServices
Imports Excel = Microsoft.Office.Interop.Excel

Namespace KeyboardHooks
    Module KeyboardHook

        Friend Delegate Function HookProcedure(ByVal nCode As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

        ''' <summary>
        ''' Keeps the delegate referenced so the garbage collector cannot free it while native code
        ''' still holds its function pointer.
        ''' </summary>
        Private hookProc As HookProcedure = Nothing
        Private hookHandle As Integer
        Private isRunning As Boolean = False

        <DllImport("kernel32.dll", EntryPoint:="GetCurrentThreadId")>
        Private Function GetCurrentThreadId() As UInteger
        End Function

        <DllImport("user32.dll", EntryPoint:="SetWindowsHookEx")>
        Private Function SetWindowsHookEx(ByVal idHook As Integer, ByVal lpfn As HookProcedure, ByVal hmod As Integer, ByVal dwThreadID As UInteger) As Integer
        End Function

        <DllImport("user32.dll", EntryPoint:="UnhookWindowsHookEx")>
        Private Function UnhookWindowsHookEx(ByVal hHook As Integer) As Boolean
        End Function

        <DllImport("user32.dll", EntryPoint:="CallNextHookEx")>
        Private Function CallNextHookEx(ByVal hHook As Integer, ByVal nCode As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
        End Function

        Private Declare Function GetActiveWindow Lib "user32" () As Integer
        Private Declare Function SetActiveWindow Lib "user32" (ByVal hwnd As Integer) As Integer
        Private Declare Function IsWindow Lib "user32" (ByVal hwnd As Integer) As Integer

        Public Sub InstallHook()
            ' Removes any earlier hook first, so calling InstallHook twice leaves only one hook
            ' registered.
            If hookHandle <> 0 Then
                UnhookWindowsHookEx(hookHandle)
                hookHandle = 0
            End If
            hookProc = New HookProcedure(AddressOf KeyboardProc)
            ' Hook type 2 with no module handle and the current thread id installs a keyboard hook
            ' that is local to this thread.
            hookHandle = SetWindowsHookEx(2, hookProc, 0, GetCurrentThreadId())
        End Sub

        Private Function KeyboardProc(ByVal nCode As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
            Dim app As Excel.Application
            Dim myrg As Excel.Range
            Dim formats() As String
            Dim sText As String
            Dim keyCode As Integer
            Dim sheet As Excel.Worksheet
            Try
                ' A negative or nonzero code must be passed straight on without being handled.
                If nCode <> 0 Then
                    Return CallNextHookEx(hookHandle, nCode, wParam, lParam)
                End If
                sText = ToolboxCore.AddinContext.ReadSetting("str361558")
                keyCode = 0
                ' A positive lParam has its top bit clear, which for keyboard messages marks a key
                ' press rather than a key release.
                If lParam > 0 Then
                    If WorkbookTabs.TabFormManager._activeTabForm IsNot Nothing Then
                        If New IntPtr(GetActiveWindow()) = WorkbookTabs.TabFormManager._activeTabForm.Handle Then
                            If IsWindow(WorkbookTabs.TabFormManager._activeTabForm.ParentHandle) <> 0 Then
                                SetActiveWindow(WorkbookTabs.TabFormManager._activeTabForm.ParentHandle)
                            End If
                        End If
                    End If
                End If
                ' Unless the first setting holds that one value, the trigger key is read from a
                ' second setting, with a fallback when that setting is empty.
                If sText <> "str13158" Then
                    sText = ToolboxCore.AddinContext.ReadSetting("str352226")
                    If sText = "" Then
                        sText = "str71804"
                    End If
                    ' Drops the first character and reads the rest as a number, so the remaining
                    ' text "3" gives keyCode 114. Text that is not numeric throws and is handled
                    ' by the Catch block.
                    sText = Right(sText, Len(sText) - 1)
                    keyCode = 111 + CInt(sText)
                    If wParam = keyCode And lParam > 0 Then
                        ' Blocks re-entry while a paste is running, because MsgBox and Excel calls
                        ' can pump messages and call this hook again.
                        If Not isRunning Then
                            If CBool(WorkbookTabs.TabFormManager.GetFlag(0)) Then
                                Return 0
                            End If
                            isRunning = True
                            If Len(Clipboard.GetText()) = 0 Then
                                MsgBox("str352312", MsgBoxStyle.Information, "str1534")
                            Else
                                app = ToolboxCore.AddinContext.ExcelApp
                                If app.Workbooks.Count > 0 Then
                                    If TypeName(app.Selection) = "str8978" Then
                                        myrg = CType(NewLateBinding.LateGet(ToolboxCore.AddinContext.ExcelApp.Selection, Nothing, "str77132", New Object() {1}, Nothing, Nothing, Nothing), Excel.Range)
                                        sheet = CType(ToolboxCore.AddinContext.ExcelApp.ActiveSheet, Excel.Worksheet)
                                        ' Extends the range from its first cell to the sheet's
                                        ' last row and column. A start at row 5, column 3 on a
                                        ' 1000-row, 50-column sheet gives 996 rows and 48 columns.
                                        myrg = myrg.Resize(sheet.Rows.Count - myrg.Row + 1, sheet.Columns.Count - myrg.Column + 1)
                                        ToolboxCore.SheetTools.PrepareRange(myrg)
                                        formats = Clipboard.GetDataObject().GetFormats()
                                        If formats.Length > 0 Then
                                            ' Picks the paste call from the formats offered on the
                                            ' clipboard. If there are no formats, nothing is
                                            ' pasted but the status is still shown.
                                            If formats.Contains("str361606") OrElse formats.Contains("str361620") OrElse formats.Contains("str361634") Then
                                                NewLateBinding.LateCall(ToolboxCore.AddinContext.ExcelApp.Selection, Nothing, "str194068", New Object() {Excel.XlPasteType.xlPasteValues}, New String() {"str8800"}, Nothing, Nothing, True)
                                            ElseIf formats.Contains("str361650") Then
                                                NewLateBinding.LateCall(app.ActiveSheet, Nothing, "str194068", New Object() {"str36274", True}, New String() {"str361676", "str361692"}, Nothing, Nothing, True)
                                            Else
                                                NewLateBinding.LateCall(app.ActiveSheet, Nothing, "str8800", New Object() {}, Nothing, Nothing, Nothing, True)
                                            End If
                                        End If
                                        ToolboxCore.SheetTools.ShowStatus("str352280")
                                    End If
                                End If
                                app = Nothing
                            End If
                            isRunning = False
                            ' Returning 1 swallows the trigger key so Excel never receives it.
                            Return 1
                        End If
                    End If
                End If
            Catch ex As System.Exception
                ' Error numbers 0 and 5 only reset the flag and fall through to the next hook. Any
                ' other error releases the add-in's objects and swallows the key.
                If Err.Number = 0 Or Err.Number = 5 Then
                    isRunning = False
                    Exit Try
                End If
                ToolboxCore.AddinContext.ReleaseObjects()
                isRunning = False
                Return 1
            End Try
            Return CallNextHookEx(hookHandle, nCode, wParam, lParam)
        End Function

    End Module
End Namespace
