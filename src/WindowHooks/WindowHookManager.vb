' Attaches tab-strip forms to Excel workbook windows and removes them again, moving Excel's native
' child windows back into place when they go. SyncInputMethodState sets the _hookInstalled flag
' and builds the layout through LayoutTabForms and SetupWindowTab. RestoreTabLayout acts only
' while that flag is set and calls ArrangeTabWindows, which closes each form, resizes the child
' windows and drops the listener and form references. HookCallback watches incoming hook messages
' and runs LayoutTabForms again when one targets the matching child of the Excel main window.
' _tabForms and _listenersByHandle are keyed by window handle and are shared by all of these
' routines.
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Core
Imports Excel = Microsoft.Office.Interop.Excel
Imports EXCEL必备工具箱
Imports ExcelExport
Imports OfficeAddIn

Namespace WindowHooks
Module WindowHookManager
    ''' <summary>
    ''' While True, HookCallback skips its own handling and only forwards each message down the hook
    ''' chain.
    ''' </summary>
    Private _hookSuspended As Boolean
    Private _storedHandle As Integer
    ''' <summary>
    ''' Maps an Excel window handle to the tab form attached to it. ArrangeTabWindows looks forms up
    ''' here to close them, then clears the dictionary.
    ''' </summary>
    Public _tabForms As Dictionary(Of Integer, MultiTabForm) = Nothing
    Public _activeTabForm As MultiTabForm
    Public _listenersByHandle As Dictionary(Of Integer, NativeWindowListener) = Nothing
    Public _activeListener As NativeWindowListener

    ''' <summary>
    ''' Set when SyncInputMethodState starts a layout and cleared by ArrangeTabWindows and
    ''' RemoveWindowHook. It makes a second SyncInputMethodState call a no-op and lets
    ''' RestoreTabLayout act only once per layout.
    ''' </summary>
    Public _hookInstalled As Boolean
    Public _classNames As List(Of String)
    Public _titleNames As List(Of String)
    Public _isEnabledFlag As Boolean
    Private _isProcessing As Boolean
    Public _hookProc As HookProcedure
    ''' <summary>
    ''' Zero means no hook is installed. It is also passed to CallNextHookEx so that each message is
    ''' forwarded.
    ''' </summary>
    Private _hookHandle As Integer

    ''' <summary>
    ''' HookCallback has this signature, so it can be handed to SetWindowsHookEx as the hook
    ''' procedure.
    ''' </summary>
    Public Delegate Function HookProcedure(ByVal code As Integer, ByVal wParam As Integer, ByVal lParam As IntPtr) As Integer

#Region "mltctlEx"
    ''' <summary>
    ''' Four 32-bit fields in left, top, right, bottom order give the same layout as a Win32 RECT,
    ''' so GetWindowRect can fill it ByRef.
    ''' </summary>
    Public Structure WindowRect
        Dim Left As Integer '最左坐标
        Dim Top As Integer  '最上坐标
        Dim Right As Integer '最右坐标
        Dim Bottom As Integer '最下坐标
    End Structure
    ''' <summary>
    ''' HookCallback reads lParam into this structure field by field, so its field order and sizes
    ''' must match the data the hook receives.
    ''' </summary>
    Public Structure HookContext
        Dim WParam As IntPtr
        Dim Data As IntPtr
        Dim Modifiers As IntPtr
        Dim TargetHandle As Integer
    End Structure

    <DllImport("kernel32.dll", EntryPoint:="GetCurrentThreadId")>
    Private Function GetCurrentThreadId() As Integer '获取当前的线程ID
    End Function
    <DllImport("user32.dll", EntryPoint:="SetWindowsHookEx")>
    Private Function SetWindowsHookEx(ByVal idHook As Integer, ByVal lpfn As HookProcedure, ByVal hMod As Integer, ByVal dwThreadId As Integer) As Integer
    End Function
    <DllImport("user32.dll", EntryPoint:="UnhookWindowsHookEx")>
    Private Function UnhookWindowsHookEx(ByVal idHook As Integer) As Boolean '卸下之前设置到系统中的钩子
    End Function
    <DllImport("user32.dll", EntryPoint:="CallNextHookEx")>
    Private Function CallNextHookEx(ByVal idHook As Integer, ByVal nCode As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As Integer
    End Function
    Private Declare Function FindWindowFromPointByName Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As String) As Int32
    ''' <summary>
    ''' Searches the children of hwnd1, starting after hwnd2 (zero means the first child), by class
    ''' name and title. A Nothing title matches any title.
    ''' </summary>
    Private Declare Function FindWindow_Object_Hwnd Lib "user32" Alias "FindWindowExA" (ByVal hwnd1 As Int32, ByVal hwnd2 As Int32, ByVal lpsz1 As String, ByVal lpsz2 As String) As Int32
    Private Declare Function MoveWindow Lib "user32" Alias "MoveWindow" (ByVal hwnd As Int32, ByVal x As Int32, ByVal y As Int32, ByVal nWidth As Int32, ByVal nHeight As Int32, ByVal bRepaint As Int32) As Int32
    Private Declare Function SetParent Lib "user32" Alias "SetParent" (ByVal hWndChild As Integer, ByVal hWndNewParent As Integer) As Integer

    Private Declare Function GetWindowRect Lib "user32.dll " (ByVal hwnd As Integer, ByRef lpRect As WindowRect) As Integer
    Private Declare Function GetClientRect Lib "user32" (ByVal hwnd As Int32, ByRef lpRect As WindowRect) As Int32
    ''' <summary>
    ''' System.Drawing.Point holds two Int32 fields, X then Y, so it can be passed where the API
    ''' expects a point. The call rewrites it in place.
    ''' </summary>
    Private Declare Function ScreenToClient Lib "user32" (ByVal hWnd As Integer, ByRef lpPoint As Point) As Boolean
    Public Declare Function IsWindow Lib "user32" (ByVal hwnd As Integer) As Integer

    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Private Declare Function SetForegroundWindow Lib "user32" Alias "SetForegroundWindow" (ByVal hwnd As Integer) As Integer  '设置指定窗口到前台
    Private Declare Function SetWindowLong Lib "user32" Alias "SetWindowLongA" (ByVal hwnd As Int32, ByVal nIndex As Int32, ByVal dwNewLong As Int32) As Int32
    Private Declare Function SetWindowPos Lib "user32" Alias "SetWindowPos" (ByVal hwnd As Int32, ByVal hWndInsertAfter As Int32, ByVal x As Int32, ByVal y As Int32, ByVal cx As Int32, ByVal cy As Int32, ByVal wFlags As Int32) As Int32
    Private Declare Function GetWindowLong Lib "user32" Alias "GetWindowLongA" (ByVal hwnd As Int32, ByVal nIndex As Int32) As Int32
    Public Declare Function GetActiveWindow Lib "user32" Alias "GetActiveWindow" () As Int32
    Public Declare Function SetActiveWindow Lib "user32" Alias "SetActiveWindow" (ByVal hwnd As Int32) As Int32
    Private Declare Function GetWindowText Lib "user32" Alias "GetWindowTextA" (ByVal hwnd As Int32, ByVal lpString As String, ByVal cch As Int32) As Int32
#End Region

    ''' <summary>
    ''' Returns True when the button with Id 18 is missing from the named command bar or is
    ''' disabled. Any failure in the lookup returns False.
    ''' </summary>
    Public Function GetButtonDisabledState() As Boolean
        Try
            Dim CommandBarControl = AddInHost.ThisAddIn.Application.CommandBars(ResourceStrings.StringTable.GetString(54098)).FindControl(Type:=MsoControlType.msoControlButton, Id:=18, Visible:=True)
            Return CommandBarControl Is Nothing OrElse CommandBarControl.Enabled = False
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' The 256-character buffer lets at most 255 characters of the title through, because the API
    ''' keeps one slot for the terminator. Left cuts the space padding off at the length the API
    ''' returns, so a failed call gives an empty string.
    ''' </summary>
    Private Function GetWindowText_WithAPI(ByVal hwnd As Integer) As String
        Dim s As String
        Dim l As Long
        s = Space(256)
        l = GetWindowText(hwnd, s, 256)
        Return Left(s, CInt(l))
    End Function

    Public Sub SyncInputMethodState()
        Try
            If AddinGlobals.IsWpsHost Then
                Exit Sub
            End If
            If _hookInstalled Then
                Exit Sub
            End If
            _hookInstalled = True
            ' The setting disables dragging only when it equals string 2462 exactly. Any other
            ' value, including an unset one, enables it.
            ButtonEX.MBQ_CanDrag = CBool(IIf(AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(188046)) = ResourceStrings.StringTable.GetString(2462), False, True))

            ' The input mode is read before LayoutTabForms and reapplied after it, so the mode
            ' seen before the layout is the one put back. Apph stays 0 when Excel has no windows
            ' or the check fails, which skips the restore.
            Dim Apph As Integer = 0
            Try
                If AddinGlobals.ExcelApp.Windows.Count > 0 Then
                    If class中文输入法中文模式.Is中文输入法且处于中文输入状态(AddinGlobals.ExcelApp.Hwnd) Then
                        Apph = AddinGlobals.ExcelApp.Hwnd
                    End If
                End If
            Catch ex As Exception
            End Try
            LayoutTabForms(0)
            Try
                If Apph <> 0 Then
                    class中文输入法中文模式.set中文输入法切换到中文模式(Apph)
                End If
            Catch ex As Exception
            End Try

            ' The active tab form refills its tab only when the main window's title differs from
            ' the string-table text.
            If GetWindowText_WithAPI(AddinGlobals.ExcelApp.Hwnd) <> ResourceStrings.StringTable.GetString(28142) Then
                If _activeTabForm IsNot Nothing Then
                    _activeTabForm.FillTab()
                End If
            End If

            ' On version 15 and later, when the setting matches, each visible window that has a
            ' workbook gets its own tab through SetupWindowTab. The active window is skipped in
            ' this loop.
            If AddinGlobals.ExcelVersion >= 15 Then
                If AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(184824)) = ResourceStrings.StringTable.GetString(10170) Then
                    Dim wnd As Excel.Window
                    For Each wnd In AddinGlobals.ExcelApp.Windows
                        If wnd.Hwnd <> AddinGlobals.ExcelApp.ActiveWindow.Hwnd Then
                            If GetWindowWorkbook(wnd) IsNot Nothing Then
                                If Not AddinGlobals.IsHiddenWindow(wnd) Then
                                    SetupWindowTab(wnd.Hwnd, False)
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

    ''' <summary>
    ''' Errors here are swallowed silently, not reported. ArrangeTabWindows also clears
    ''' _hookInstalled itself, so this routine runs the teardown only once per layout.
    ''' </summary>
    Public Sub RestoreTabLayout()
        Try
            If _hookInstalled Then
                ArrangeTabWindows()
                _hookInstalled = False
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' 卸下之前设置到系统中的钩子
    ''' </summary>
    Public Sub RemoveWindowHook()
        Try
            If _hookHandle <> 0 Then
                '卸下
                UnhookWindowsHookEx(_hookHandle)
                '清零
                _hookHandle = 0
                _hookInstalled = False
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Whether or not it acts, and even after an exception, it forwards the message with
    ''' CallNextHookEx so that other hooks in the chain still receive it.
    ''' </summary>
    Private Function HookCallback(code As Integer, wParam As Integer, lParam As IntPtr) As Integer
        Try
            If code >= 0 Then
                If code = 0 Then
                    If _hookSuspended = False Then
                        Dim context As HookContext = CType(Marshal.PtrToStructure(lParam, GetType(HookContext)), HookContext)
                        ' When the Modifiers field is 3 or 5 and TargetHandle equals the first
                        ' child of the Excel main window with the string-table class, the tab
                        ' layout is rebuilt.
                        If context.Modifiers = New IntPtr(3) Or context.Modifiers = New IntPtr(5) Then
                            Dim ActiveWind As Int32 = AddinGlobals.ExcelApp.Hwnd
                            Dim hwndRef As Int32 = 0
                            Dim WinClass As String = ResourceStrings.StringTable.GetString(53884)
                            Dim WinCaption As String = Nothing
                            Dim Q2 As Int32 = FindWindow_Object_Hwnd(ActiveWind, hwndRef, WinClass, WinCaption)
                            If context.TargetHandle = Q2 Then
                                LayoutTabForms(0)
                            End If
                        End If
                    End If
                End If
            End If
            Return CallNextHookEx(_hookHandle, code, New IntPtr(wParam), lParam)
        Catch ex As Exception
            Return CallNextHookEx(_hookHandle, code, New IntPtr(wParam), lParam)
        End Try
    End Function

    Public Sub ArrangeTabWindows()
        Try
            ' The flag is cleared first, so a failure later in the teardown still lets
            ' SyncInputMethodState lay out again.
            _hookInstalled = False

            Dim MultiTabFormFhwnd As Int32 = AddinGlobals.ExcelApp.Hwnd
            Dim WinClass As String
            Dim WinCaption As String
            Dim hwndRef As Int32 = 0
            ' Before version 15 there is one tab form. It is detached from its parent before
            ' Close, then the child window of the main window is moved up by VStep and made taller
            ' by the same amount.
            If AddinGlobals.ExcelVersion < 15 Then
                If _activeTabForm IsNot Nothing Then
                    SetParent(_activeTabForm.Handle.ToInt32(), 0)
                    _activeTabForm.Close()

                    WinClass = ResourceStrings.StringTable.GetString(53884)
                    WinCaption = Nothing
                    Dim DeskHwnd As Int32 = FindWindow_Object_Hwnd(MultiTabFormFhwnd, hwndRef, WinClass, WinCaption)
                    Dim DeskRect As WindowRect = Nothing
                    Dim DeskPt As Point = Nothing
                    GetWindowRect(DeskHwnd, DeskRect)
                    DeskPt.X = DeskRect.Left
                    DeskPt.Y = DeskRect.Top
                    ' GetWindowRect gives screen coordinates, but MoveWindow on a child expects
                    ' coordinates relative to its parent, so the top-left corner is converted
                    ' first.
                    ScreenToClient(MultiTabFormFhwnd, DeskPt)
                    ' The step is 26 pixels, scaled by ScalePercent as a percentage. ScalePercent 0 or
                    ' 101 keeps it at 26, and 150 gives 39. CInt rounds halves to even, so 125
                    ' gives 32.5, which becomes 32.
                    Dim VStep As Integer = CInt(26 * IIf(AddinGlobals.ScalePercent = 0 Or AddinGlobals.ScalePercent = 101, 1, AddinGlobals.ScalePercent / 100))
                    MoveWindow(DeskHwnd, DeskPt.X, DeskPt.Y - VStep, DeskRect.Right - DeskRect.Left, DeskRect.Bottom - DeskRect.Top + VStep, -1)
                End If
            Else
                Dim Crc1 As WindowRect = Nothing
                Dim Crc2 As Point = Nothing
                Dim Crc4 As WindowRect = Nothing
                Dim Crc3 As Point = Nothing
                ' Excel's Windows collection is indexed from 1, so the loop runs from 1 to Count.
                ' It expects _tabForms to be set; if it is Nothing, the lookup throws into the
                ' outer handler, which reports the error.
                Dim WindowCount As Integer = AddinGlobals.ExcelApp.Windows.Count
                For i As Integer = 1 To WindowCount
                    Dim WindowHwnd As Int32 = AddinGlobals.ExcelApp.Windows(i).Hwnd
                    If _tabForms.Keys.Contains(WindowHwnd) Then
                        _activeTabForm = _tabForms(WindowHwnd)
                        SetParent(_activeTabForm.Handle.ToInt32(), 0)
                        _tabForms(WindowHwnd).Close()
                    End If
                    If WindowHwnd <> 0 Then
                        WinClass = ResourceStrings.StringTable.GetString(53884)
                        WinCaption = Nothing
                        ' For each window, the child with class 53884 is found, then its own child
                        ' with class 53900. The inner window is moved to 0,0 and given the outer
                        ' child's full width and height.
                        Dim DeskHwnd As Int32 = FindWindow_Object_Hwnd(WindowHwnd, 0, WinClass, WinCaption)
                        If DeskHwnd <> 0 Then
                            WinClass = ResourceStrings.StringTable.GetString(53900)
                            WinCaption = Nothing
                            Dim WorkBookWindHwnd As Int32 = FindWindow_Object_Hwnd(DeskHwnd, 0, WinClass, WinCaption)
                            If WorkBookWindHwnd <> 0 Then
                                GetWindowRect(DeskHwnd, Crc1)
                                GetWindowRect(WorkBookWindHwnd, Crc4)
                                Crc2.X = Crc1.Left
                                Crc2.Y = Crc1.Top
                                Crc3.X = Crc4.Left
                                Crc3.Y = Crc4.Top
                                ScreenToClient(WindowHwnd, Crc2)
                                ScreenToClient(DeskHwnd, Crc3)
                                MoveWindow(WorkBookWindHwnd, 0, 0, Crc1.Right - Crc1.Left, Crc1.Bottom - Crc1.Top, -1)
                            End If
                        End If
                    End If
                Next
                ' Clearing the dictionary means closed forms are not found again by handle on the
                ' next layout.
                _tabForms.Clear()

                ' With the same setting check as SyncInputMethodState, every visible workbook
                ' window has its tab reset.
                If AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(184824)) = ResourceStrings.StringTable.GetString(10170) Then
                    Dim wnd As Excel.Window
                    For Each wnd In AddinGlobals.ExcelApp.Windows
                        If GetWindowWorkbook(wnd) IsNot Nothing Then
                            If Not AddinGlobals.IsHiddenWindow(wnd) Then
                                ResetWindowTab(wnd.Hwnd, False, True)
                            End If
                        End If
                    Next
                End If
            End If

            _activeTabForm = Nothing
            ' This block stops silently at the first failure. If _listenersByHandle is already
            ' Nothing, the loop throws and _activeListener is neither released nor cleared.
            Try
                For Each listener As NativeWindowListener In _listenersByHandle.Values
                    listener.ReleaseHandle()
                Next
                _listenersByHandle = Nothing
                _activeListener.ReleaseHandle()
                _activeListener = Nothing
            Catch ex As Exception
            End Try
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub

End Module
End Namespace
