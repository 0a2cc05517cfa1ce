' Counts the workbook windows open in the Excel instance that runs in the current process.
' GetWorkbooksCount resets a shared counter, then has EnumWindows pass every top-level window to
' GetIsSelfProcessFunc. That function keeps only titled, unowned XLMAIN windows of this process,
' finds their XLDESK child and adds one for each child of the class named by resource string
' 53900. The counter must be reset before each enumeration because the callback only ever adds to
' it.
Option Explicit On

Imports System

Namespace EXCEL必备工具箱
Partial Public Class EnumWinAndGetProcessID
    Public Sub New()
    End Sub
    Private Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As String) As Integer
    Private Declare Function FindWindowEx Lib "user32" Alias "FindWindowExA" (ByVal hWnd1 As Integer, ByVal hWnd2 As Integer, ByVal lpsz1 As String, ByVal lpsz2 As String) As Integer
    Private Declare Function EnumWindows Lib "user32" (ByVal lpEnumFunc As EnumWindowsProc, ByVal lParam As Integer) As Integer
    Private Declare Function GetClassName Lib "user32" Alias "GetClassNameA" (ByVal hWnd As Integer, ByVal lpClassName As String, ByVal nMaxCount As Integer) As Integer
    Private Declare Function GetWindowText Lib "user32" Alias "GetWindowTextA" (ByVal hWnd As Integer, ByVal lpString As String, ByVal cch As Integer) As Integer
    Private Declare Function GetWindow Lib "user32" (ByVal hWnd As Integer, ByVal wCmd As Integer) As Integer
    Private Declare Function GetWindowThreadProcessId Lib "user32" (ByVal hWnd As Integer, ByRef lpdwProcessId As Integer) As Integer
    Private Declare Function GetCurrentProcessId Lib "kernel32" () As Integer
    '获取窗口标题文本
    Public Shared Function GetWindowTextFunc(ByVal WinWnd As Integer) As String
        ' The 256-space buffer holds the text, and the length the API returns trims the padding,
        ' so a window without a title gives an empty string and is skipped by the title check.
        Dim strTemp As String = Space(256)
        Dim intLen As Integer = GetWindowText(WinWnd, strTemp, 256)
        Return Left(strTemp, intLen)
    End Function
    '获取窗口的类名
    Private Shared Function GetClassNameFunc(ByVal WorkbooksWnd As Integer) As String
        Dim strClassName As String = Space(256)
        Dim intLen As Integer = GetClassName(WorkbooksWnd, strClassName, 256)
        Return Left(strClassName, intLen)
    End Function
    '窗口标题和窗体类型是可以重复的，所以判断是否是同一进程创建的
    Private Shared Function GetIsSelfProcessFunc(ByVal xWnd As Long) As Boolean
        Try
            Dim nProcessID As Integer = GetCurrentProcessId()     '获取当前应用进程的ID
            Dim mProcessID As Integer = 0
            If GetClassNameFunc(xWnd) = "XLMAIN" Then
                If GetWindowTextFunc(xWnd) <> "" Then
                    If GetWindow(xWnd, 4) = 0 Then      '4 相当于api函数GW_OWNER值，只取没有所有者的窗口
                        mProcessID = 0
                        Call GetWindowThreadProcessId(xWnd, mProcessID)    '获取进程ID
                        If mProcessID = nProcessID Then
                            ' Workbook windows are searched only under the XLDESK child, so a main
                            ' window without one adds nothing.
                            Dim pDesk As Integer = FindWindowEx(xWnd, 0, "XLDESK", vbNullString)
                            If pDesk <> 0 Then
                                Dim pWorkbook As Integer = 0
                                pWorkbook = FindWindowEx(pDesk, 0, ResourceStrings.StringTable.GetString(53900), vbNullString)
                                ' Passing the previous handle as hWnd2 makes FindWindowEx return
                                ' the next matching sibling, so each child is counted once and the
                                ' loop ends at 0; three workbook windows add 3.
                                Do While pWorkbook <> 0
                                    WorkbooksCount += 1
                                    pWorkbook = FindWindowEx(pDesk, pWorkbook, ResourceStrings.StringTable.GetString(53900), vbNullString)
                                Loop
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' Every path returns True, even after an error, so EnumWindows gets a nonzero result and
        ' keeps visiting windows; the count lives in WorkbooksCount.
        Return True
    End Function
    ''' <summary>
    ''' Running total written by the callback, valid only once GetWorkbooksCount has finished
    ''' enumerating.
    ''' </summary>
    Shared WorkbooksCount As Integer = 0
    Public Shared Function GetWorkbooksCount() As Integer
        Try
            WorkbooksCount = 0
            ' EnumWindows calls the callback for every top-level window before it returns, so the
            ' count is complete when it is read below; lParam 0 is not used.
            EnumWindows(Function(ByVal hWnd As Int32) As Integer
                            Return EnumWinAndGetProcessID.GetIsSelfProcessFunc(hWnd)
                        End Function, 0)
        Catch ex As Exception
        End Try
        Return WorkbooksCount
    End Function
End Class

End Namespace
