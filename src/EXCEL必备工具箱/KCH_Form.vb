' Turns the form into a semi-transparent window that mouse input passes through, by editing its
' extended style before setting layered attributes.
Imports System.Windows.Forms
Imports EXCEL必备工具箱.ToolboxConstants

Namespace EXCEL必备工具箱
Public Class KCH_Form

#Region "窗体透明设置"
    Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。

    End Sub

    Private Declare Function SetWindowLongA Lib "user32" (ByVal hwnd As Integer, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As Integer
    Private Declare Function GetWindowLongA Lib "user32" (ByVal hwnd As Integer, ByVal nIndex As Integer) As Integer
    Private Declare Function SetLayeredWindowAttributes Lib "user32" (ByVal hwnd As Integer, ByVal crKey As Integer, ByVal bAlpha As Integer, ByVal dwFlags As Integer) As Integer

    Public Sub SetPenetrateTest()
        Try
            Dim OldStyle As UInteger = GetWindowLongA(Me.Handle, -20)
            ' Keeps the existing extended style and adds the transparent and layered bits; the
            ' layered bit must be set before SetLayeredWindowAttributes takes effect.
            SetWindowLongA(Me.Handle, -20, OldStyle Or &H20 Or &H80000)
            ' Flags 3 apply both alpha K_TMD and colour key 0, so black pixels also become fully
            ' see-through.
            SetLayeredWindowAttributes(Me.Handle, 0, ToolboxConstants.K_TMD, 3)
        Catch ex As Exception
            ' Errors are only written to debug output, so callers never see them.
            Debug.Print(ex.ToString())
        End Try
    End Sub

#End Region

End Class
End Namespace
