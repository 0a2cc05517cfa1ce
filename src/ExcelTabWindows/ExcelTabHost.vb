' Attaches tab forms to Excel windows and later takes them off again, moving the native child
' windows so the tab strip fits and then reclaiming its space. SyncTabs is guarded by IsRunning.
' It calls UpdateTabs, refreshes CurrentTabForm and, on version 15 and later, adds a form for
' every other workbook window. CallWndProc is the hook callback and calls UpdateTabs when a
' matching message reaches the desk child window. LayoutTabs undoes the layout: it detaches and
' closes forms, resizes the child windows, empties TabForms and releases the window listeners.
' StopTracking and RemoveHook both clear IsRunning; RemoveHook also releases the hook handle held
' in MsgPakHook.
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Imports EXCEL必备工具箱
Imports AddinCore

Namespace ExcelTabWindows
Friend Module ExcelTabHost

    ''' <summary>
    ''' When True, CallWndProc passes every message straight on without reading it.
    ''' </summary>
    Private SendMessageIsSkip As Boolean = False
    Private loadedExcelVersion As Integer = AddinGlobals.ExcelVersion
    ''' <summary>
    ''' Keyed by the Excel window handle, so each window has at most one tab form; LayoutTabs closes
    ''' every form found here before clearing it.
    ''' </summary>
    Public TabForms As New Dictionary(Of Integer, MultiTabForm)
    Public CurrentTabForm As MultiTabForm
    Public WindowListeners As New Dictionary(Of Integer, NativeWindowListener)
    Public ActiveListener As NativeWindowListener
    ''' <summary>
    ''' Re-entrancy flag: SyncTabs returns at once while it is True. SyncTabs never resets it
    ''' itself; StopTracking, LayoutTabs and RemoveHook do.
    ''' </summary>
    Public IsRunning As Boolean = False
    Public WindowTitles As New List(Of String)
    Public IgnoredTitles As New List(Of String)
    ''' <summary>
    ''' True unless the stored setting equals the compared string, so a missing or different value
    ''' enables the feature. It is read once, when the module initialises.
    ''' </summary>
    Public IsFeatureEnabled As Boolean = CBool(IIf(AddinGlobals.ReadSetting(CStr(Bootstrapper.StringDecoder.GetString(188452))) = Bootstrapper.StringDecoder.GetString(2462), False, True))
    Private hookStarted As Boolean = False
    ''' <summary>
    ''' A module-level field keeps any delegate stored here reachable for the life of the add-in,
    ''' which matters because native code calls a hook delegate long after SetWindowsHookEx returns.
    ''' </summary>
    Public HookCallback As HookProcedure = Nothing
    ''' <summary>
    ''' Hook handle passed to CallNextHookEx and UnhookWindowsHookEx; 0 means no hook is installed.
    ''' </summary>
    Private MsgPakHook As Integer = 0

    Public Delegate Function HookProcedure(ByVal nCode As Integer, ByVal wParam As Integer, ByVal lParam As IntPtr) As Integer

    ''' <summary>
    ''' Filled by Marshal.PtrToStructure from the hook's lParam, so field order and sizes must match
    ''' the native data the hook receives.
    ''' </summary>
    Public Structure HookData
        Public WParam As IntPtr
        Public LParam As IntPtr
        Public EventKind As IntPtr
        Public WindowHandle As Integer
    End Structure

    ''' <summary>
    ''' Sequential layout matches the Win32 RECT order (left, top, right, bottom) that GetWindowRect
    ''' and GetClientRect write into.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)>
    Public Structure WindowRect
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer
    End Structure


#Region "Hook函数"
    <DllImport("kernel32.dll", EntryPoint:="GetCurrentThreadId")>
    Private Function GetCurrentThreadId() As Integer
    End Function

    <DllImport("user32.dll", EntryPoint:="SetWindowsHookEx")>
    Private Function SetWindowsHookEx(ByVal hookType As Integer, ByVal hookFunc As HookProcedure, ByVal instance As Integer, ByVal threadId As Integer) As Integer
    End Function

    <DllImport("user32.dll", EntryPoint:="UnhookWindowsHookEx")>
    Private Function UnhookWindowsHookEx(ByVal hookFuncInt As Integer) As Boolean
    End Function

    <DllImport("user32.dll", EntryPoint:="CallNextHookEx")>
    Private Function CallNextHookEx(ByVal hookFuncInt As Integer, ByVal nCode As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As Integer
    End Function
#End Region

#Region "子窗体 API"
    ''' <summary>
    ''' The "A" aliases use the ANSI entry points, so string arguments are marshalled as ANSI.
    ''' </summary>
    Private Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As String) As Integer
    Private Declare Function FindWindowEx Lib "user32" Alias "FindWindowExA" (ByVal hWnd1 As Integer, ByVal hWnd2 As Integer, ByVal lpsz1 As String, ByVal lpsz2 As String) As Integer
    Private Declare Function MoveWindow Lib "user32" (ByVal hWnd As Integer, ByVal x As Integer, ByVal y As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal BRePaint As Integer) As Integer
    Private Declare Function SetParent Lib "user32" (ByVal hWndChild As Integer, ByVal hWndNewParent As Integer) As Integer
    Private Declare Function GetWindowRect Lib "user32.dll " (ByVal hWnd As Integer, ByRef lpRect As WindowRect) As Integer
    Private Declare Function GetClientRect Lib "user32" (ByVal hWnd As Integer, ByRef lpRect As WindowRect) As Integer
    Private Declare Function ScreenToClient Lib "user32" (ByVal hWnd As Integer, ByRef lpPoint As Point) As Boolean
    Public Declare Function IsWindow Lib "user32" (ByVal hWnd As Integer) As Integer
    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hWnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Private Declare Function SetForegroundWindow Lib "user32" (ByVal hWnd As Integer) As Integer
    Private Declare Function SetWindowLong Lib "user32" Alias "SetWindowLongA" (ByVal hWnd As Integer, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As Integer
    Private Declare Function SetWindowPos Lib "user32" (ByVal hWnd As Integer, ByVal hWndInsertAfter As Integer, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer
    Private Declare Function GetWindowLong Lib "user32" Alias "GetWindowLongA" (ByVal hWnd As Integer, ByVal nIndex As Integer) As Integer
    Public Declare Function GetActiveWindow Lib "user32" () As Integer
    Public Declare Function SetActiveWindow Lib "user32" (ByVal hwnd As Integer) As Integer
    Private Declare Function GetWindowText Lib "user32" Alias "GetWindowTextA" (ByVal hWnd As Integer, ByVal lpString As String, ByVal cch As Integer) As Integer
#End Region

    ''' <summary>
    ''' Fills a 256-character buffer and keeps only the count that GetWindowText reports, so a
    ''' window with no title, or a call that fails, gives an empty string.
    ''' </summary>
    Private Function HWNDTitle(ByVal hWnd As Integer) As String
        Dim length As Long, title As String

        title = Space(256)
        length = GetWindowText(hWnd, title, 256)
        Return Left(title, length)
    End Function

    ''' <summary>
    ''' Drag permission is re-read from settings on each call, before the layout is refreshed.
    ''' </summary>
    Public Sub SyncTabs()
        Try
            If AddinGlobals.IsShuttingDown Then
                Exit Sub
            End If
            If IsRunning Then
                Exit Sub
            End If
            IsRunning = True

            ButtonEX.MBQ_CanDrag = CBool(IIf(AddinGlobals.ReadSetting(Bootstrapper.StringDecoder.GetString(187786)) = Bootstrapper.StringDecoder.GetString(2462), False, True))
            ' Remembers the Excel handle only when the input method is in Chinese mode, so the
            ' same mode can be restored once UpdateTabs has run.
            Dim imeHwnd As Integer = 0

            ' Failures while reading the IME state are swallowed so that the tab refresh still
            ' happens.
            Try
                If AddinGlobals.ExcelApp.Windows.Count > 0 Then
                    If class中文输入法中文模式.Is中文输入法且处于中文输入状态(AddinGlobals.ExcelApp.Hwnd) Then
                        imeHwnd = AddinGlobals.ExcelApp.Hwnd
                    End If
                End If
            Catch ex As Exception
            End Try

            UpdateTabs(0)

            Try
                If imeHwnd <> 0 Then
                    class中文输入法中文模式.set中文输入法切换到中文模式(imeHwnd)
                End If
            Catch ex As Exception
            End Try

            ' Skips FillTab when the main window title equals the decoded string.
            If HWNDTitle(AddinGlobals.ExcelApp.Hwnd) <> Bootstrapper.StringDecoder.GetString(28048) Then
                If CurrentTabForm IsNot Nothing Then
                    CurrentTabForm.FillTab()
                End If
            End If

            ' From version 15 on, each workbook window gets its own form. The active window is
            ' skipped here; the other windows get one through AddTabForm(…, False), but only if
            ' they have a workbook, are not excluded and the setting matches.
            If AddinGlobals.ExcelVersion >= 15 Then
                If AddinGlobals.ReadSetting(Bootstrapper.StringDecoder.GetString(184564)) = CStr(Bootstrapper.StringDecoder.GetString(10170)) Then
                    Dim win As Excel.Window
                    For Each win In AddinGlobals.ExcelApp.Windows
                        If win.Hwnd <> AddinGlobals.ExcelApp.ActiveWindow.Hwnd Then
                            If GetWindowWorkbook(win) IsNot Nothing Then
                                If Not AddinGlobals.IsExcludedWindow(win) Then
                                    AddTabForm(win.Hwnd, False)
                                End If
                            End If
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub

    Public Sub StopTracking()
        Try
            If IsRunning Then
                LayoutTabs()
                IsRunning = False
            End If
        Catch ex As Exception
        End Try
    End Sub

    Public Sub RemoveHook()
        Try
            If MsgPakHook <> 0 Then
                UnhookWindowsHookEx(MsgPakHook)
                MsgPakHook = 0
                IsRunning = False
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' By hook convention a negative nCode must be passed on without processing. Every path,
    ''' including the Catch, ends in CallNextHookEx so other hooks in the chain still see the
    ''' message.
    ''' </summary>
    Private Function CallWndProc(ByVal nCode As Integer, ByVal wParam As Integer, ByVal lParam As IntPtr) As Integer
        Try
            If nCode < 0 Then
                Return CallNextHookEx(MsgPakHook, nCode, New IntPtr(wParam), lParam)
            End If

            If nCode = 0 Then
                If Not SendMessageIsSkip Then
                    Dim data As HookData = CType(Marshal.PtrToStructure(lParam, GetType(HookData)), HookData)
                    ' Reacts only to EventKind 3 or 5, and only when the message targets the desk
                    ' child of the Excel main window; any other window is ignored.
                    If data.EventKind = New IntPtr(3) Or data.EventKind = New IntPtr(5) Then
                        Dim deskHwnd As Integer = FindWindowEx(AddinGlobals.ExcelApp.Hwnd, 0, CStr(Bootstrapper.StringDecoder.GetString(53790)), Nothing)
                        If data.WindowHandle = deskHwnd Then
                            UpdateTabs(0)
                        End If
                    End If
                End If
            End If

            Return CallNextHookEx(MsgPakHook, nCode, New IntPtr(wParam), lParam)
        Catch ex As Exception
            Return CallNextHookEx(MsgPakHook, nCode, New IntPtr(wParam), lParam)
        End Try
    End Function

    ''' <summary>
    ''' Clears IsRunning first, so SyncTabs can run again once the layout has been undone.
    ''' </summary>
    Public Sub LayoutTabs()
        Dim hwnd As Integer
        Dim windowCount As Integer
        Dim i As Integer
        Dim deskHwnd As Integer
        Dim sheetHwnd As Integer
        Dim deskRect As WindowRect
        Dim sheetRect As WindowRect
        Dim deskPoint As Point
        Dim sheetPoint As Point
        Dim tabHeight As Integer

        Try
            IsRunning = False

            hwnd = AddinGlobals.ExcelApp.Hwnd
            If AddinGlobals.ExcelVersion >= 15 Then
                windowCount = AddinGlobals.ExcelApp.Windows.Count
                For i = 1 To windowCount
                    hwnd = AddinGlobals.ExcelApp.Windows(i).Hwnd
                    ' Detaching with SetParent(…, 0) before Close turns the form back into a
                    ' top-level window, so closing it does not act on the Excel window it was
                    ' embedded in.
                    If TabForms.Keys.Contains(hwnd) Then
                        CurrentTabForm = TabForms(hwnd)
                        SetParent(CurrentTabForm.Handle.ToInt32(), 0)
                        TabForms(hwnd).Close()
                    End If

                    If hwnd <> 0 Then
                        deskHwnd = FindWindowEx(hwnd, 0, Bootstrapper.StringDecoder.GetString(53790), Nothing)
                        If deskHwnd <> 0 Then
                            sheetHwnd = FindWindowEx(deskHwnd, 0, CStr(Bootstrapper.StringDecoder.GetString(53806)), Nothing)
                            If sheetHwnd <> 0 Then
                                GetWindowRect(deskHwnd, deskRect)
                                GetWindowRect(sheetHwnd, sheetRect)
                                deskPoint.X = deskRect.Left
                                deskPoint.Y = deskRect.Top
                                sheetPoint.X = sheetRect.Left
                                sheetPoint.Y = sheetRect.Top
                                ScreenToClient(hwnd, deskPoint)
                                ScreenToClient(deskHwnd, sheetPoint)
                                ' The inner child is stretched to fill the whole desk area from
                                ' (0, 0), which takes back the space the tab strip used.
                                MoveWindow(sheetHwnd, 0, 0, deskRect.Right - deskRect.Left, deskRect.Bottom - deskRect.Top, -1)
                            End If
                        End If
                    End If
                Next

                ' All forms are dropped here; when the setting matches, the loop below builds new
                ' ones with CreateTabForm(…, False, True), including one for the active window.
                TabForms.Clear()

                If AddinGlobals.ReadSetting(CStr(Bootstrapper.StringDecoder.GetString(184564))) = CStr(Bootstrapper.StringDecoder.GetString(10170)) Then
                    Dim win As Excel.Window
                    For Each win In AddinGlobals.ExcelApp.Windows
                        If GetWindowWorkbook(win) IsNot Nothing Then
                            If Not AddinGlobals.IsExcludedWindow(win) Then
                                CreateTabForm(win.Hwnd, False, True)
                            End If
                        End If
                    Next
                End If
            Else
                ' Before version 15 only CurrentTabForm exists. After closing it, the desk window
                ' is moved up by the strip height and made taller by the same amount.
                If CurrentTabForm IsNot Nothing Then
                    SetParent(CurrentTabForm.Handle.ToInt32(), 0)
                    CurrentTabForm.Close()

                    deskHwnd = FindWindowEx(hwnd, 0, CStr(Bootstrapper.StringDecoder.GetString(53790)), Nothing)
                    GetWindowRect(deskHwnd, deskRect)
                    deskPoint.X = deskRect.Left
                    deskPoint.Y = deskRect.Top
                    ScreenToClient(hwnd, deskPoint)
                    ' A scale of 0 or 101 counts as 100%. For example, at 125% this gives
                    ' CInt(32.5) = 32, since CInt rounds half to even.
                    tabHeight = CInt(26 * IIf(AddinGlobals.DpiScalePercent = 0 Or AddinGlobals.DpiScalePercent = 101, 1, AddinGlobals.DpiScalePercent / 100))
                    ' Example: with the desk at client y = 52 and height 600, and tabHeight 32,
                    ' the desk moves to y = 20 with height 632.
                    MoveWindow(deskHwnd, deskPoint.X, deskPoint.Y - tabHeight, deskRect.Right - deskRect.Left, deskRect.Bottom - deskRect.Top + tabHeight, -1)
                End If
            End If

            ' Cleared on both version paths, so nothing keeps pointing at a form that has been
            ' closed.
            CurrentTabForm = Nothing

            ' This inner Try means a failure while releasing listeners is swallowed here and does
            ' not reach ReportError. WindowListeners is left as Nothing afterwards, not as an
            ' empty dictionary.
            Try
                For Each listener As NativeWindowListener In WindowListeners.Values
                    listener.ReleaseHandle()
                Next
                WindowListeners = Nothing
                ActiveListener.ReleaseHandle()
                ActiveListener = Nothing
            Catch ex As Exception
            End Try
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub

End Module
End Namespace
