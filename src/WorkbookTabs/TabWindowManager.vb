' Manages the tab forms laid over Excel windows and a Windows hook callback that watches one child
' window of Excel's main window. LayoutTabForms tears the current layout down. On Excel 15 and
' later it detaches and closes the form kept per window handle in _tabForms, then recreates forms
' for visible windows when a setting allows it. On earlier versions it closes the single
' _activeTabForm and shifts a child window of Excel's main window. It then releases the native
' window listeners. RefreshTabForms runs that layout only while _isHookInstalled is set, and
' HookCallback calls OnTabWindowActivated when a message's data names that child window.
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Imports EXCEL必备工具箱
Imports AddinCore
Imports AddinText

Namespace WorkbookTabs
Partial Module TabWindowManager

    ''' <summary>
    ''' While True, HookCallback skips inspecting messages but still passes each one down the hook
    ''' chain.
    ''' </summary>
    Private _stopMonitoring As Boolean = False
    Private _monitoredVersion As Integer = AppState.ExcelVersion

    ''' <summary>
    ''' Keys are Excel window handles, since LayoutTabForms looks forms up by Windows(i).Hwnd.
    ''' </summary>
    Public _tabForms As Dictionary(Of Integer, MultiTabForm) = New Dictionary(Of Integer, MultiTabForm)
    Public _activeTabForm As MultiTabForm

    ''' <summary>
    ''' LayoutTabForms sets this to Nothing after releasing every listener, so any later use must
    ''' assign a new dictionary first.
    ''' </summary>
    Public _nativeListeners As Dictionary(Of Integer, NativeWindowListener) = New Dictionary(Of Integer, NativeWindowListener)
    Public _activeListener As NativeWindowListener

    ''' <summary>
    ''' Works as a pending flag: RefreshTabForms lays out only while it is True, and both
    ''' LayoutTabForms and UnhookCallback reset it to False.
    ''' </summary>
    Public _isHookInstalled As Boolean = False

    Public _tabTitles As List(Of String) = New List(Of String)
    Public _windowTitles As List(Of String) = New List(Of String)
    ''' <summary>
    ''' False only when the stored setting equals text 13158; any other value gives True.
    ''' </summary>
    Public _isMenuVisible As Boolean = CBool(IIf(AppState.GetSetting(TextTable.GetText(138048)) = TextTable.GetText(13158), False, True))

    Private _isBusy As Boolean = False
    Public _hookProcDelegate As HookProcedureDelegate = Nothing
    ''' <summary>
    ''' Zero means no hook is held; UnhookCallback tests this, and HookCallback passes it to
    ''' CallNextHookEx.
    ''' </summary>
    Private _hookHandle As Integer = 0

    <DllImport("kernel32.dll")>
    Private Function GetCurrentThreadId() As Integer
    End Function

    <DllImport("user32.dll")>
    Private Function SetWindowsHookEx(ByVal idHook As Integer, ByVal lpfn As HookProcedureDelegate, ByVal hmod As Integer, ByVal dwThreadId As Integer) As Integer
    End Function

    <DllImport("user32.dll")>
    Private Function UnhookWindowsHookEx(ByVal idHook As Integer) As Boolean
    End Function

    <DllImport("user32.dll")>
    Private Function CallNextHookEx(ByVal idHook As Integer, ByVal nCode As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As Integer
    End Function

    ''' <summary>
    ''' VBByRefStr passes a VB string as a writable buffer; callers pass vbNullString for the title
    ''' so that any window name matches.
    ''' </summary>
    <DllImport("user32", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> _
     Private Function FindWindowA(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef IpClassName As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef IpWindowName As String) As Integer
    End Function

    <DllImport("user32", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> _
    Private Function FindWindowExA(ByVal hWnd1 As Integer, ByVal hWnd2 As Integer, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef lpsz1 As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef lpsz2 As String) As Integer
    End Function

    <DllImport("user32", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> _
    Private Function MoveWindow(ByVal hwnd As Integer, ByVal x As Integer, ByVal y As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal bRepaint As Integer) As Integer
    End Function

    <DllImport("user32", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> _
     Private Function SetParent(ByVal hWndChild As Integer, ByVal hWndNewParent As Integer) As Integer
    End Function

    <DllImport("user32.dll ", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> _
        Private Function GetWindowRect(ByVal hWnd As Integer, ByRef r As WindowRect) As Integer
    End Function

    <DllImport("user32", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> _
    Private Function GetClientRect(ByVal hWnd As Integer, ByRef r As WindowRect) As Integer
    End Function

    <DllImport("user32", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> _
     Private Function ScreenToClient(ByVal hWnd As Integer, ByRef lpPoint As Point) As Boolean
    End Function

    <DllImport("user32", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> _
    Public Function IsWindow(ByVal hWnd As Integer) As Integer
    End Function

    <DllImport("user32", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> _
        Private Function SendMessageA(ByVal hWnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    End Function

    <DllImport("user32", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> _
    Private Function SetForegroundWindow(ByVal hWnd As Integer) As Integer
    End Function

    <DllImport("user32", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> _
    Private Function SetWindowLongA(ByVal hWnd As Integer, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As Integer
    End Function

    <DllImport("user32", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> _
     Private Function SetWindowPos(ByVal hwnd As Integer, ByVal hWndInsertAfter As Integer, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer
    End Function

    <DllImport("user32", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> _
    Private Function GetWindowLongA(ByVal hwnd As Integer, ByVal nIndex As Integer) As Integer
    End Function

    <DllImport("user32", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> _
        Public Function GetActiveWindow() As Integer
    End Function

    <DllImport("user32", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> _
    Public Function SetActiveWindow(ByVal hWnd As Integer) As Integer
    End Function

    <DllImport("user32", CharSet:=System.Runtime.InteropServices.CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)> _
    Private Function GetWindowTextA(ByVal hwnd As Integer, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef lpString As String, ByVal cch As Integer) As Integer
    End Function

    ''' <summary>
    ''' Field order matches the Win32 RECT layout, so GetWindowRect and GetClientRect can fill it by
    ''' reference.
    ''' </summary>
    Public Structure WindowRect
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer
    End Structure

    ''' <summary>
    ''' PtrToStructure in HookCallback reads these fields in declaration order, so reordering them
    ''' would shift which memory each field receives.
    ''' </summary>
    Public Structure HookData
        Public LParam As IntPtr
        Public WParam As IntPtr
        Public Flags As IntPtr
        Public WindowHandle As Integer
    End Structure

    ''' <summary>
    ''' GetWindowTextA writes into the preallocated 256-space buffer and returns the count copied,
    ''' and Left$ trims the padding. For example, a caption "Book1" returns 5, giving "Book1"; a
    ''' window with no caption returns 0 and gives an empty string.
    ''' </summary>
    Private Function GetWindowCaption(ByVal wnd As Integer) As String
        Dim textLength As Long
        Dim sOutput As String = Space$(256)

        textLength = GetWindowTextA(wnd, sOutput, 256)
        Return Left$(sOutput, textLength)
    End Function

    Public Sub RefreshTabForms()
        ' Exceptions are swallowed, so a failed layout still leaves the caller running.
        Try
            If _isHookInstalled Then
                LayoutTabForms()
                _isHookInstalled = False
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' 卸载窗口消息处理事件HookProcedure
    ''' </summary>
    Public Sub UnhookCallback()
        Try
            ' The zero test makes a second call do nothing.
            If _hookHandle <> 0 Then
                UnhookWindowsHookEx(_hookHandle)
                _hookHandle = 0
                _isHookInstalled = False
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Negative nCode values are passed on without being inspected, and only code 0 is examined.
    ''' Both the normal path and the exception path end in CallNextHookEx, so later hooks in the
    ''' chain still see every message.
    ''' </summary>
    Private Function HookCallback(ByVal nCode As Integer, ByVal wParam As Integer, ByVal lParam As IntPtr) As Integer
        Try
            If nCode >= 0 Then
                Select Case nCode
                    Case 0
                        If Not _stopMonitoring Then
                            Dim data As HookData = CType(Marshal.PtrToStructure(lParam, GetType(HookData)), HookData)
                            ' Only flag values 3 and 5 lead on to the window-handle comparison.
                            If data.Flags = CType(3, IntPtr) Or data.Flags = CType(5, IntPtr) Then
                                Dim appHwnd As Integer = AppState.ExcelApp.Hwnd
                                ' The child window handle is looked up again on every matching
                                ' message, searching by the class text 13164 under Excel's main
                                ' window.
                                Dim toolHwnd As Integer = FindWindowExA(appHwnd, 0, TextTable.GetText(13164), vbNullString)
                                If data.WindowHandle = toolHwnd Then
                                    OnTabWindowActivated(0)
                                End If
                            End If
                        End If
                End Select
            End If
            Return CallNextHookEx(_hookHandle, nCode, wParam, lParam)
        Catch ex As Exception
            Return CallNextHookEx(_hookHandle, nCode, wParam, lParam)
        End Try
    End Function

    Public Sub LayoutTabForms()
        Dim i As Integer
        Try

            ' Cleared first so that a RefreshTabForms reached during this layout does not start it
            ' again.
            _isHookInstalled = False
            Dim wndHwnd As Integer
            wndHwnd = AppState.ExcelApp.Hwnd
            ' Version 15 and later keep one form per Excel window, while earlier versions keep a
            ' single _activeTabForm.
            If AppState.ExcelVersion >= 15 Then
                For i = 1 To AppState.ExcelApp.Windows.Count
                    wndHwnd = AppState.ExcelApp.Windows(i).Hwnd
                    If _tabForms.Keys.Contains(wndHwnd) Then
                        _activeTabForm = _tabForms(wndHwnd)
                        ' Setting the parent to 0 detaches the form from the Excel window before
                        ' it is closed.
                        SetParent(_activeTabForm.Handle.ToInt32, 0)
                        _tabForms(wndHwnd).Close()
                    End If
                Next
                ' Clearing drops every entry, including any whose key matched no current window
                ' and so was not closed in the loop above.
                _tabForms.Clear()
                ' Forms are recreated only when this setting equals text 11490, and only for
                ' windows that have a tab workbook and are not hidden.
                If AppState.GetSetting("ui_ExternalEtCls_row") = TextTable.GetText(11490) Then
                    For Each wnd As Excel.Window In AppState.ExcelApp.Windows
                        If GetTabWorkbook(wnd) IsNot Nothing Then
                            If Not AppState.IsWindowHidden(wnd) Then
                                CreateTabForm(wnd.Hwnd, False, True)
                            End If
                        End If
                    Next
                End If
            ElseIf _activeTabForm IsNot Nothing Then
                SetParent(_activeTabForm.Handle.ToInt32, 0)
                _activeTabForm.Close()

                ' Moves the child window up by offset and adds the same amount to its height, so
                ' its bottom edge stays put.
                Dim toolHwnd As Integer
                toolHwnd = FindWindowExA(wndHwnd, 0, TextTable.GetText(13164), vbNullString)
                Dim wndRect As WindowRect
                Dim lpPoint As Point
                GetWindowRect(toolHwnd, wndRect)

                lpPoint.X = wndRect.Left
                lpPoint.Y = wndRect.Top
                ' MoveWindow positions a child in its parent's client coordinates, so the
                ' screen-space top-left corner is converted first.
                ScreenToClient(wndHwnd, lpPoint)

                Dim offset As Integer
                ' A DpiScale of 0 or 101 counts as 100 percent, which gives 26. At 150 the offset
                ' is CInt(39.0) = 39; at 125 it is CInt(32.5) = 32, because CInt rounds halves to
                ' even.
                offset = CInt(26 * IIf(AppState.DpiScale = 0 Or
                                    AppState.DpiScale = 101, 1, AppState.DpiScale / 100))

                ' For example, a top of 100 and a height of 20 at scale 150 become y 61 and height
                ' 59. Passing -1 as a nonzero value asks for a repaint.
                MoveWindow(toolHwnd,
                                  lpPoint.X, lpPoint.Y - offset,
                                  wndRect.Right - wndRect.Left,
                                  wndRect.Bottom - wndRect.Top +
                                  offset, -1)
            End If

            _activeTabForm = Nothing
            Try
                ' If _nativeListeners is already Nothing, or _activeListener is Nothing, the inner
                ' Catch absorbs the error. The remaining lines are then skipped without reaching
                ' ResetState.
                For Each listener As NativeWindowListener In _nativeListeners.Values
                    listener.ReleaseHandle()
                Next
                _nativeListeners = Nothing
                _activeListener.ReleaseHandle()
                _activeListener = Nothing
            Catch ex As Exception
            End Try

        Catch ex As Exception
            ' Any other failure during the layout resets the shared application state.
            AppState.ResetState()
        End Try
    End Sub

End Module
End Namespace
