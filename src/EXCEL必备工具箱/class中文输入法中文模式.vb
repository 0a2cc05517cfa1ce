' Detects whether the current keyboard input language counts as Chinese and whether its input
' method is in native (Chinese) conversion mode, and can switch it into that mode. Both public
' shared methods first call 是IME to check the input language's culture. They then get an input
' context for the given window handle from imm32, read or change its open and conversion status,
' and release the context in a Finally block. No state is kept between calls.
Imports System.Globalization

Namespace EXCEL必备工具箱
Public Class class中文输入法中文模式

#Region "IME Functions"
    Private Declare Function ImmGetContext Lib "imm32.dll" (p0 As Integer) As Integer
    Private Declare Function ImmGetOpenStatus Lib "imm32.dll" (p0 As Integer) As Boolean
    Private Declare Function ImmSetOpenStatus Lib "imm32.dll" (p0 As Integer, p1 As Boolean) As Boolean
    Private Declare Function ImmGetConversionStatus Lib "imm32.dll" (p0 As Integer, ByRef p1 As Integer, ByRef p2 As Integer) As Boolean
    Private Declare Function ImmReleaseContext Lib "imm32.dll" (p0 As Integer, p1 As Integer) As Boolean
    Private Declare Function ImmSetConversionStatus Lib "imm32.dll" (p0 As Integer, p1 As Integer, p2 As Integer) As Boolean
#End Region

    Private Shared Function 是IME() As Boolean
        Dim xResult As Boolean = False
        Try
            ' The lowercased culture name must equal resource string 132 or start with resource
            ' string 142. Any exception leaves the result False, which makes both public methods
            ' do nothing.
            Dim xCulture As CultureInfo = InputLanguage.CurrentInputLanguage.Culture
            If String.Equals(xCulture.Name.ToLower(), ResourceStrings.StringTable.GetString(132)) Then
                xResult = True
            ElseIf xCulture.Name.ToLower().StartsWith(ResourceStrings.StringTable.GetString(142)) Then
                xResult = True
            End If
        Catch ex As Exception
        End Try
        Return xResult
    End Function

    ''' <summary>
    ''' 检查是否中文输入法
    ''' </summary>
    ''' <param name="HWND">窗口句柄</param>
    ''' <returns>中文输入法则返回true</returns>
    Public Shared Function Is中文输入法且处于中文输入状态(HWND As Integer) As Boolean
        '检测当前输入法是否为中文输入法
        If 是IME() = False Then
            Return False
        End If

        '检查输入法状态
        Dim xResult As Boolean = False
        ' A zero context means none is available, so the method returns before the Try and
        ' releases nothing.
        Dim xIMEHandle As Integer = ImmGetContext(HWND)
        If xIMEHandle = 0 Then Return False
        Dim xConversion As Integer = 0
        Dim xSentence As Integer = 0
        Try

            If ImmGetOpenStatus(xIMEHandle) Then
                If ImmGetConversionStatus(xIMEHandle, xConversion, xSentence) Then
                    ' Bit 1 of the conversion mode is the Win32 native-mode flag
                    ' (IME_CMODE_NATIVE). For example, 0x19 And 1 = 1 gives True, while 0x18 gives
                    ' False.
                    If (xConversion And 1) = 1 Then
                        xResult = True
                    End If
                End If
            End If
        Finally
            ImmReleaseContext(HWND, xIMEHandle)
        End Try

        Return xResult
    End Function


    ''' <summary>
    ''' 设置中文输入的时候切换到中文输入状态
    ''' </summary>
    ''' <param name="HWND">窗口句柄,由于操作的是输入法,因此不论什么窗口都可以.</param>
    Public Shared Sub set中文输入法切换到中文模式(HWND As Integer)
        If 是IME() = False Then Exit Sub

        Dim xConversion As Integer = 0
        Dim xSentence As Integer = 0
        Dim xIMEHandle As Integer = ImmGetContext(HWND)
        If xIMEHandle = 0 Then Exit Sub

        Try

            ' A closed IME is opened first. After a 50 ms wait the open status is read again, and
            ' if it still reports closed, the conversion mode is left unchanged.
            If Not ImmGetOpenStatus(xIMEHandle) Then
                ImmSetOpenStatus(xIMEHandle, True)
                System.Threading.Thread.Sleep(50)
            End If
            If ImmGetOpenStatus(xIMEHandle) Then
                If ImmGetConversionStatus(xIMEHandle, xConversion, xSentence) Then
                    If (xConversion And 1) = 0 Then
                        ' Only the native bit is added, and the other bits and the sentence mode
                        ' are written back as read. For example, 0x18 becomes 0x19.
                        xConversion = xConversion Or 1
                        ImmSetConversionStatus(xIMEHandle, xConversion, xSentence)
                    End If
                End If
            End If
        Finally
            ImmReleaseContext(HWND, xIMEHandle)
        End Try
    End Sub
End Class
End Namespace
