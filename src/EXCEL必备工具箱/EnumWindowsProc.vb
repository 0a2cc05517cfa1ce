Namespace EXCEL必备工具箱
''' <summary>
''' The callback EnumWinAndGetProcessID hands to EnumWindows, called once per top-level window.
''' </summary>
Public Delegate Function EnumWindowsProc(ByVal hWnd As Integer) As Integer
End Namespace
