' Registers one system-wide hot key against a hidden native window owned by each instance.
' Register creates that window handle on demand, takes a fresh id and passes the stored modifier
' and key codes to RegisterHotKey. UnRegister releases the key and destroys the handle, and
' Dispose just calls it.
Imports System.Runtime.InteropServices
Namespace EXCEL必备工具箱
Public Class HotKeys
    Inherits NativeWindow
    Implements IDisposable

    Private Declare Function RegisterHotKey Lib "user32.dll" _
    (ByVal hwnd As Integer,
ByVal id As Integer, ByVal fsModifiers As Integer, ByVal vk As Integer) As Integer '热键

    Private Declare Function UnregisterHotKey Lib "user32.dll" _
    (ByVal hwnd As Integer, ByVal id As Integer) As Integer

    Private Declare Function GetActiveWindow Lib "user32" Alias "GetActiveWindow" () As Integer


    Private hModifiers As Integer
    Private hKey As Integer
    Private HotKeyID As Integer

    Private Shared Function GetHotKeyID() As Integer
        ' Static counter shared by all instances, so ids run 1, 2, 3 and never return 0, which
        ' marks an unregistered instance.
        Static id As Integer = 0
        id += 1
        Return id
    End Function

    Public Event HotKeyDow As EventHandler

    Public Function Register() As Boolean
        ' Re-registering first drops the old id and handle rather than leaving them held.
        If Me.HotKeyID <> 0 Then UnRegister()
        If Me.Handle = New IntPtr(0) Then
            Dim cp As New CreateParams()
            Me.CreateHandle(cp)
        End If
        Me.HotKeyID = GetHotKeyID()
        Return (RegisterHotKey(Me.Handle, Me.HotKeyID, Me.hModifiers, Me.hKey) <> 0)
    End Function

    Public Function UnRegister() As Boolean
        If Me.HotKeyID <> 0 Then
            Dim ret As Integer = UnregisterHotKey(Me.Handle, Me.HotKeyID)
            Me.DestroyHandle()
            Me.HotKeyID = 0
            Return (ret <> 0)
        End If
        Return False
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        UnRegister()
    End Sub

End Class
End Namespace
