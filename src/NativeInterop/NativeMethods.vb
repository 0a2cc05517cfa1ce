Namespace NativeInterop
Module NativeMethods
    ''' <summary>
    ''' The field order matches the Win32 RECT layout, which GetWindowRect fills by position, so the
    ''' fields must not be reordered.
    ''' </summary>
    Public Structure WindowRect
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer
    End Structure
    ''' <summary>
    ''' Matches the Win32 POINT layout; GetCursorPos fills it with screen coordinates, and
    ''' ClientToScreen converts it in place.
    ''' </summary>
    Public Structure CursorPoint
        Public X As Integer
        Public Y As Integer
    End Structure
    Public Structure SizeValues
        Public Width As Integer
        Public Height As Integer
    End Structure
    Public Declare Function GetWindowRect Lib "user32.dll" (ByVal hWnd As Integer, ByRef lpRect As WindowRect) As Integer
    ''' <summary>
    ''' A DC from GetDC or GetWindowDC must be given back through ReleaseDC with the same window
    ''' handle.
    ''' </summary>
    Public Declare Function GetDC Lib "user32" (ByVal hWnd As Integer) As Integer
    Public Declare Function ReleaseDC Lib "user32.dll" (ByVal hWnd As Integer, ByVal hDC As Integer) As Integer
    Public Declare Function GetDesktopWindow Lib "user32" () As Integer
    Public Declare Function GetWindowDC Lib "user32.dll" (ByVal hWnd As Integer) As Integer
    Public Declare Function GetDeviceCaps Lib "gdi32" (ByVal hDC As Integer, ByVal nIndex As Integer) As Integer
    ''' <summary>
    ''' crColor is a COLORREF laid out as 0x00BBGGRR; the brush should be selected out before it is
    ''' freed with DeleteObject.
    ''' </summary>
    Public Declare Function CreateSolidBrush Lib "gdi32.dll" (ByVal crColor As Integer) As Integer
    ''' <summary>
    ''' Returns the object that was selected before, so the caller can select it back in later.
    ''' </summary>
    Public Declare Function SelectObject Lib "gdi32" (ByVal hDC As Integer, ByVal hObject As Integer) As Integer
    Public Declare Function SetROP2 Lib "gdi32" (ByVal hDC As Integer, ByVal nDrawMode As Integer) As Integer
    ''' <summary>
    ''' The returned value is the saved-state id that RestoreDC takes to undo pen, brush and ROP2
    ''' changes.
    ''' </summary>
    Public Declare Function SaveDC Lib "gdi32" (ByVal hDC As Integer) As Integer
    Public Declare Function Rectangle Lib "gdi32" (ByVal hDC As Integer, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer) As Integer
    Public Declare Function RestoreDC Lib "gdi32" (ByVal hDC As Integer, ByVal nSavedDC As Integer) As Integer
    ''' <summary>
    ''' A Declare with no charset modifier marshals strings as Ansi, which matches the A entry
    ''' points here.
    ''' </summary>
    Public Declare Function FindWindowA Lib "user32" (ByVal lpClassName As String, ByVal lpWindowName As String) As Integer
    Public Declare Function FindWindowExA Lib "user32" (ByVal hWnd1 As Integer, ByVal hWnd2 As Integer, ByVal lpsz1 As String, ByVal lpsz2 As String) As Integer
    Public Declare Function DeleteObject Lib "gdi32.dll" (ByVal hg As Integer) As Integer
    Public Declare Function ClientToScreen Lib "user32" (ByVal hWnd As Integer, ByRef lpPoint As CursorPoint) As Integer
    Public Declare Function GetCursorPos Lib "user32" (ByRef lpPoint As CursorPoint) As Integer
End Module
End Namespace
