' Declares the Win32 calls used by the module and the hook callback. The callback decodes each
' nCode 0 message's lParam into HookData. When Flags is 3 or 5 and the message's window is the
' first child of the active window with the localized class name, it activates tab 0. Every path,
' including errors, ends by chaining to CallNextHookEx with hookHandle, and ReadWindowText fetches
' a window title through the ANSI API.
Imports System.Runtime.InteropServices

Partial Public Module WindowHookModule
    <DllImport("kernel32.dll")>
    Private Function GetCurrentThreadId() As Integer
    End Function
    <DllImport("user32.dll")>
    Private Function SetWindowsHookEx(ByVal idHook As Integer, ByVal lpfn As HOOKPROC, ByVal hmod As Integer, ByVal dwThreadId As Integer) As Integer
    End Function
    <DllImport("user32.dll")>
    Private Function UnhookWindowsHookEx(ByVal hHook As Integer) As Boolean
    End Function
    <DllImport("user32.dll")>
    Private Function CallNextHookEx(ByVal hHook As Integer, ByVal ncode As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As Integer
    End Function
    ''' <summary>
    ''' The A aliases make string arguments marshal as ANSI.
    ''' </summary>
    Private Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As String) As Integer
    Private Declare Function FindWindowEx Lib "user32" Alias "FindWindowExA" (ByVal hWnd1 As Integer, ByVal hWnd2 As Integer, ByVal lpsz1 As String, ByVal lpsz2 As String) As Integer
    Private Declare Function MoveWindow Lib "user32" (ByVal hWnd As Integer, ByVal x As Integer, ByVal y As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal bRepaint As Integer) As Integer
    Private Declare Function SetParent Lib "user32" (ByVal hWndChild As Integer, ByVal hWndNewParent As Integer) As Integer
    Public Declare Function IsWindow Lib "user32" (ByVal hWnd As Integer) As Integer
    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Private Declare Function SetForegroundWindow Lib "user32" (ByVal hWnd As Integer) As Integer
    Private Declare Function SetWindowLong Lib "user32" Alias "SetWindowLongA" (ByVal hwnd As Integer, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As Integer
    Private Declare Function SetWindowPos Lib "user32" (ByVal hWnd As Integer, ByVal hWndInsertAfter As Integer, ByVal X As Integer, ByVal Y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer
    Private Declare Function GetWindowLong Lib "user32" Alias "GetWindowLongA" (ByVal hwnd As Integer, ByVal nIndex As Integer) As Integer
    Public Declare Function GetActiveWindow Lib "user32" () As Integer
    Public Declare Function SetActiveWindow Lib "user32" (ByVal hWnd As Integer) As Integer
    Private Declare Function GetWindowText Lib "user32" Alias "GetWindowTextA" (ByVal hwnd As Integer, ByVal lpString As String, ByVal cch As Integer) As Integer
    Private Declare Function GetWindowRect Lib "user32.dll " (ByVal hWnd As Integer, ByRef lpRect As WindowRect) As Integer
    Private Declare Function GetClientRect Lib "user32" (ByVal hwnd As Integer, ByRef lpRect As WindowRect) As Integer
    Private Declare Function ScreenToClient Lib "user32" (ByVal hwnd As Integer, ByRef lpPoint As Point) As Boolean

    Private Function WindowHookCallback(ByVal nCode As Integer, ByVal wParam As Integer, ByVal lParam As IntPtr) As Integer
        Dim result As Integer
        Dim hTabWindow As Integer
        Try
            ' Negative codes must go straight to the next hook unprocessed, per the Windows hook
            ' contract.
            If nCode < 0 Then
                result = CallNextHookEx(hookHandle, nCode, New IntPtr(wParam), lParam)
                Return result
            End If

            If nCode = 0 Then
                ' isHookPaused lets the module stop reacting without removing the hook; messages
                ' are still chained.
                If Not isHookPaused Then
                    Dim data As HookData = CType(Marshal.PtrToStructure(lParam, GetType(HookData)), HookData)
                    If data.Flags = New IntPtr(3) Or data.Flags = New IntPtr(5) Then
                        ' Child-after 0 searches from the first child and returns the first whose
                        ' class matches, or 0 when none does.
                        hTabWindow = FindWindowEx(MainFormAccess.Windows.ActiveWindow.Hwnd, 0, CStr(GetLocalizedValue(2380)), Nothing)
                        If data.WindowHandle = hTabWindow Then
                            ActivateTab(0)
                        End If
                    End If
                End If
            End If

            result = CallNextHookEx(hookHandle, nCode, New IntPtr(wParam), lParam)
        Catch ex As Exception
            ' Chaining even after an exception keeps later hooks receiving the message.
            result = CallNextHookEx(hookHandle, nCode, New IntPtr(wParam), lParam)
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Reads at most 255 characters: GetWindowTextA fills the space-padded 256 buffer, keeping one
    ''' slot for the terminator, and returns the count copied. Left uses that count to cut the
    ''' padding, so a title of Book1 returns 5 and yields Book1, while a failure returns 0 and
    ''' yields an empty string.
    ''' </summary>
    Private Function ReadWindowText(ByVal hwnd As Integer) As String
        Dim sText As String, iLen As Long
        sText = Space(256)

        iLen = GetWindowText(hwnd, sText, 256)

        Return Left(sText, CInt(iLen))
    End Function

    ''' <summary>
    ''' Exposes the title as Object for callers that work late-bound.
    ''' </summary>
    Friend Function GetWindowTextValue(ByVal hwnd As Integer) As Object
        Return ReadWindowText(hwnd)
    End Function
End Module
