' Installs a keyboard hook on Excel's thread that turns a configurable key into a paste into the
' current selection. A second module adds thin typed wrappers over Excel interop objects and the
' structures that carry report data. SetHook installs HookProcedure and stores its handle in
' FreeHook, replacing any earlier hook. After that, every keystroke on that thread passes through
' HookProcedure. It either handles the key and returns 1 to swallow it, or hands the event on
' through CallNextHookEx using the same FreeHook handle. isPasting is module state that stops a
' second paste from starting while one is running.
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports Microsoft.VisualBasic.CompilerServices
Imports System.Runtime.InteropServices

Namespace ExcelToolkit
    Partial Module ExcelHookModule
        ''' <summary>
        ''' Holds the delegate given to native code so it stays referenced for as long as the hook
        ''' is installed; a collected delegate would leave the native hook calling freed memory.
        ''' </summary>
        Dim m_Hook As HookProc = Nothing
        ''' <summary>
        ''' Handle returned by SetWindowsHookEx, or 0 when no hook is installed; CallNextHookEx and
        ''' UnhookWindowsHookEx both need it.
        ''' </summary>
        Dim FreeHook As Integer
        ''' <summary>
        ''' Re-entrancy guard. While it is True, a matching key press skips the paste block and
        ''' falls through to CallNextHookEx.
        ''' </summary>
        Dim isPasting As Boolean = False
        <DllImport("kernel32.dll")>
        Private Function GetCurrentThreadId() As UInteger
        End Function
        <DllImport("user32.dll")>
        Private Function SetWindowsHookEx(ByVal idHook As Integer, ByVal lpfn As HookProc, ByVal hmod As Integer, ByVal dwThreadId As UInteger) As Integer
        End Function
        <DllImport("user32.dll")>
        Private Function UnhookWindowsHookEx(ByVal hHook As Integer) As Boolean
        End Function
        <DllImport("user32.dll")>
        Private Function CallNextHookEx(ByVal hHook As Integer, ByVal ncode As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
        End Function
        Private Declare Function GetActiveWindow Lib "user32" () As Integer
        Private Declare Function SetActiveWindow Lib "user32" (ByVal hWnd As Integer) As Integer
        Private Declare Function IsWindow Lib "user32" (ByVal hWnd As Integer) As Integer
        ''' <summary>
        ''' Removes any hook this module installed earlier before installing a new one, so repeated
        ''' calls never stack several hooks. Id 2 is WH_KEYBOARD, and hmod 0 with the current thread
        ''' id makes the hook local to the calling thread.
        ''' </summary>
        Public Sub SetHook()
            Dim threadID As UInteger = GetCurrentThreadId()
            If FreeHook <> 0 Then
                UnhookWindowsHookEx(FreeHook)
                FreeHook = 0
            End If
            m_Hook = New HookProc(AddressOf HookProcedure)
            FreeHook = SetWindowsHookEx(2, m_Hook, 0, threadID)
        End Sub
        ''' <summary>
        ''' Windows calls this for each keyboard event on the hooked thread. wParam is the
        ''' virtual-key code. lParam's sign bit is the transition state, so lParam &gt; 0 means the
        ''' key is going down, not being released.
        ''' </summary>
        Private Function HookProcedure(ByVal AppCode As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
            Dim app As Excel.Application
            Dim rng As Excel.Range
            Dim formats As String()
            Dim sheet As Excel.Worksheet
            Try
                ' Only code 0 is handled here; every other code is passed straight on.
                If AppCode <> 0 Then
                    Return CallNextHookEx(FreeHook, AppCode, wParam, lParam)
                End If
                Dim keyName As String = ExcelHost.AddinGlobals.ReadSetting(CStr(GetResourceString(330564)))
                Dim keyCode As Integer = 0
                ' On any key-down, if the active window is the current tab form and its parent
                ' window still exists, activation moves to that parent.
                If lParam > 0 Then
                    If TabForms.TabFormState.CurrentForm IsNot Nothing Then
                        If New IntPtr(GetActiveWindow()) = TabForms.TabFormState.CurrentForm.Handle Then
                            If IsWindow(GetFormParentHandle(TabForms.TabFormState.CurrentForm)) Then
                                SetActiveWindow(TabForms.TabFormState.CurrentForm.ParentHandle)
                            End If
                        End If
                    End If
                End If
                ' The hotkey logic runs only when the first setting differs from this decoded
                ' value.
                If keyName <> ResourceStrings.Decoder.GetString(5224) Then
                    ' An empty second setting falls back to a decoded default.
                    keyName = CStr(ReadSetting(GetResourceString(321238)))
                    If keyName = "" Then
                        keyName = ResourceStrings.Decoder.GetString(90776)
                    End If
                    ' Drops the first character and parses the rest as a number added to 111. For
                    ' example, a remainder of 5 gives keyCode 116. A non-numeric remainder makes
                    ' CInt throw, which the Catch block handles.
                    keyName = Right(keyName, Len(keyName) - 1)
                    keyCode = 111 + CInt(keyName)
                    If wParam = keyCode And lParam > 0 Then
                        If Not isPasting Then
                            ' When suspended, the function returns the default 0 here without
                            ' setting isPasting and without calling the next hook.
                            If CBool(TabForms.TabFormState.IsSuspended(0)) Then
                                Exit Function
                            End If
                            isPasting = True
                            If Len(Clipboard.GetText()) <> 0 Then
                                app = ExcelHost.Session.ExcelApp
                                If app.Workbooks.Count > 0 Then
                                    ' Pasting goes ahead only when the selection's type name
                                    ' matches the decoded string; otherwise the key is still
                                    ' consumed below.
                                    If TypeName(app.Selection) = ResourceStrings.Decoder.GetString(5462) Then
                                        ' A late-bound member of the selection, called with
                                        ' argument 1, gives the starting range.
                                        rng = CType(NewLateBinding.LateGet(ExcelHost.Session.ExcelApp.Selection, Nothing, ResourceStrings.Decoder.GetString(47684), New Object() {1}, Nothing, Nothing, Nothing), Excel.Range)
                                        sheet = CType(ExcelHost.Session.ExcelApp.ActiveSheet, Excel.Worksheet)
                                        ' Stretches the range from its first cell to the sheet's
                                        ' last row and column. Starting at row 3 on a 1048576-row
                                        ' sheet gives 1048576 - 3 + 1 = 1048574 rows.
                                        rng = rng.Resize(sheet.Rows.Count - rng.Row + 1, sheet.Columns.Count - rng.Column + 1)
                                        ExcelRangeHelpers.ExcelInteropWrappers.PrepareTargetRange(rng)
                                        formats = Clipboard.GetDataObject().GetFormats()
                                        If formats.Length > 0 Then
                                            ' Any of three clipboard formats leads to a late-bound
                                            ' call on the selection that passes xlPasteValues. A
                                            ' fourth format leads to a call on the active sheet
                                            ' with two named arguments. Any other format leads to
                                            ' a call on the active sheet with no arguments.
                                            If formats.Contains(CStr(GetResourceString(330612))) OrElse formats.Contains(ResourceStrings.Decoder.GetString(330626)) OrElse formats.Contains(CStr(GetResourceString(330640))) Then
                                                NewLateBinding.LateCall(ExcelHost.Session.ExcelApp.Selection, Nothing, ResourceStrings.Decoder.GetString(162694), New Object() {Excel.XlPasteType.xlPasteValues}, New String() {CStr(GetResourceString(162722))}, Nothing, Nothing, True)
                                            ElseIf formats.Contains(CStr(GetResourceString(330656))) Then
                                                NewLateBinding.LateCall(app.ActiveSheet, Nothing, ResourceStrings.Decoder.GetString(162694), New Object() {GetResourceString(12962), True}, New String() {ResourceStrings.Decoder.GetString(330682), ResourceStrings.Decoder.GetString(330698)}, Nothing, Nothing, True)
                                            Else
                                                NewLateBinding.LateCall(app.ActiveSheet, Nothing, ResourceStrings.Decoder.GetString(162722), New Object() {}, Nothing, Nothing, Nothing, True)
                                            End If
                                        End If
                                        LogMessage(GetResourceString(321292))
                                    End If
                                End If
                                app = Nothing
                            Else
                                ' Empty clipboard text only shows a message; the key is still
                                ' consumed.
                                MsgBox(ResourceStrings.Decoder.GetString(321324), MsgBoxStyle.Information, ResourceStrings.Decoder.GetString(1636))
                            End If
                            ' Reached on every non-throwing path once the flag is set, so the key
                            ' is swallowed even when no workbook is open.
                            isPasting = False
                            Return 1
                        End If
                    End If
                End If
            Catch ex As Exception
                ' The flag is cleared for every error. Error numbers 0 and 5 fall through and the
                ' key is passed on. Any other error releases the Excel objects and consumes the key.
                isPasting = False
                If Not (Err.Number = 0 Or Err.Number = 5) Then
                    ReleaseExcelObjects()
                    Return 1
                End If
            End Try
            ' Every path that has not returned earlier hands the event to the next hook.
            Return CallNextHookEx(FreeHook, AppCode, wParam, lParam)
        End Function
        Friend Function GetResourceString(ByVal a As Integer) As Object
            Return ResourceStrings.Decoder.GetString(a)
        End Function
        Friend Function GetFormParentHandle(ByVal a As Object) As Integer
            ' Throws InvalidCastException when the argument is not a MultiTabForm.
            Return CType(a, EXCEL必备工具箱.MultiTabForm).ParentHandle
        End Function
        Friend Function ReadSetting(ByVal a As Object) As Object
            Return ExcelHost.AddinGlobals.ReadSetting(CStr(a))
        End Function
        Friend Sub LogMessage(ByVal a As Object)
            ExcelRangeHelpers.ExcelInteropWrappers.WriteLog(CStr(a))
        End Sub
        Friend Sub ReleaseExcelObjects()
            ExcelHost.AddinGlobals.RestoreExcelState()
        End Sub
    End Module
End Namespace

Namespace ExcelRangeHelpers
    Partial Module ExcelInteropWrappers
        Public StatusText As String = ""
        Public LastRunTime As Date
        Public RetryCount As Integer
        Public ActiveWorkbook As Excel.Workbook
        Public CurrentSheet As Excel.Worksheet
        ''' <summary>
        ''' Array of the ReportItem structure declared below.
        ''' </summary>
        Public ReportItems As ReportItem()
        ''' <summary>
        ''' Despite its name, this checks where the add-in was loaded from. It reads a folder path
        ''' from settings and appends a decoded separator when the path does not already end with
        ''' it. It returns True only when the load location contains that path followed by a decoded
        ''' suffix.
        ''' </summary>
        Public Function CheckSheetNameValid() As Boolean
            Dim path As String = ExcelHost.AddinGlobals.ReadSetting(ResourceStrings.Decoder.GetString(332048))
            If Right(path, 1) <> ResourceStrings.Decoder.GetString(20338) Then
                path = path & ResourceStrings.Decoder.GetString(20338)
            End If
            If AddinState.Paths.LoadedFrom.ToString().Contains(path & CStr(GetResourceString(332060))) Then
                Return True
            End If
            Return False
        End Function
        Friend Function GetResourceString(ByVal a As Integer) As Object
            Return ResourceStrings.Decoder.GetString(a)
        End Function
        Friend Function ReadSetting(ByVal a As Object) As Object
            Return ExcelHost.AddinGlobals.ReadSetting(CStr(a))
        End Function
        Friend Sub BeginBatchUpdate()
            ExcelHost.Session.BeginUpdate()
        End Sub
        Friend Sub ReleaseExcelObjects()
            ExcelHost.AddinGlobals.RestoreExcelState()
        End Sub
        ''' <summary>
        ''' Delegates to CheckSheetNameValid, so both always return the same result.
        ''' </summary>
        Friend Function ValidateSheetName() As Boolean
            Return CheckSheetNameValid()
        End Function
        ''' <summary>
        ''' Each wrapper from here down casts its Object argument to the named interop type, so a
        ''' wrong type throws InvalidCastException before any member is touched.
        ''' </summary>
        Friend Function GetScreenUpdating(ByVal a As Object) As Boolean
            Return CType(a, Excel._Application).ScreenUpdating
        End Function
        Friend Function GetRangeValue(ByVal a As Object) As Object
            Return ReadRangeValue(CType(a, Excel.Range))
        End Function
        Friend Function GetAreaCount(ByVal a As Object) As Integer
            Return CType(a, Excel.Areas).Count
        End Function
        Friend Sub ApplyRangeFormat(ByVal a As Object, ByVal b As ItemKind)
            FormatRange(CType(a, Excel.Range), b)
        End Sub
        Friend Function IntersectRanges(ByVal a As Object, ByVal b As Object) As Object
            Return ExcelHost.Session.Intersect(CType(a, Excel.Range), CType(b, Excel.Range))
        End Function
        Friend Function GetRangeInfo(ByVal a As Object) As Object
            Return ExcelHost.Session.DescribeRange(CType(a, Excel.Range))
        End Function
        Friend Sub AssignText(ByVal a As Object, ByVal b As Object)
            ExcelHost.Session.WriteText(CStr(a), CStr(b))
        End Sub
        Friend Function GetRangeText(ByVal a As Object) As Object
            Return ReadRangeText(CType(a, Excel.Range))
        End Function
        Friend Function GetShapeType(ByVal a As Object) As MsoAutoShapeType
            Return CType(a, Excel.Shape).AutoShapeType
        End Function
        Friend Function GetShapeHeight(ByVal a As Object) As Single
            Return CType(a, Excel.Shape).Height
        End Function
        Friend Function GetShapeWidth(ByVal a As Object) As Single
            Return CType(a, Excel.Shape).Width
        End Function
        Friend Function GetHyperlinkType(ByVal a As Object) As Integer
            Return CType(a, Excel.Hyperlink).Type
        End Function
        Friend Sub ActivateSheet(ByVal a As Object)
            CType(a, Excel._Worksheet).Activate()
        End Sub
        Friend Sub ApplyStatus(ByVal a As Integer)
            SetStatus(a)
        End Sub
        Friend Sub RunPendingTasks()
            ProcessPendingTasks()
        End Sub
        Friend Function GetNamedSheet(ByVal a As Object, ByVal b As Object) As Object
            Return ExcelHost.Session.FindSheet(CType(a, Excel.Worksheet), CStr(b))
        End Function
        Friend Sub SetShapeType(ByVal a As Object, ByVal b As MsoAutoShapeType)
            CType(a, Excel.Shape).AutoShapeType = b
        End Sub
        Friend Sub SetShapeWidth(ByVal a As Object, ByVal b As Single)
            CType(a, Excel.Shape).Width = b
        End Sub
        ''' <summary>
        ''' Calls the same RestoreExcelState as ReleaseExcelObjects.
        ''' </summary>
        Friend Sub ReleaseResources()
            ExcelHost.AddinGlobals.RestoreExcelState()
        End Sub
        ''' <summary>
        ''' Text, index and position of one shape; it is a value type, so assigning it copies all
        ''' four fields.
        ''' </summary>
        Public Structure ShapeBounds
            Public Text As String
            Public Index As Integer
            Public Left As Single
            Public Top As Single
        End Structure
        Public Structure NameValuePair
            Public Key As String
            Public Value As String
        End Structure
        Public Structure SourceRecord
            Public Title As String
            Public Formula As String
            Public Comment As String
            Public Footer As String
        End Structure
        ''' <summary>
        ''' Report entry that groups arrays of the other structures. Copying a ReportItem copies its
        ''' array references, so both copies share the same array contents.
        ''' </summary>
        Public Structure ReportItem
            Public Kind As ItemKind
            Public SheetName As String
            Public Caption As String
            Public IsVisible As Boolean
            Public Prefix As String
            Public Suffix As String
            Public Tag As Object
            Public Pairs As NameValuePair()
            Public Bounds As ShapeBounds()
            Public Records As SourceRecord()
            Public Note As String
            Public Path As String
            Public Headers As String()
            Public Aliases As String()
            Public Columns As String()
            Public Rows As String()
        End Structure
    End Module
End Namespace
