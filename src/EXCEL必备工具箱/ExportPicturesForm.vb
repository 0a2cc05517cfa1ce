Namespace EXCEL必备工具箱
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ExportPicturesForm
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Form release its handle and controls even if disposing the
        ' component container throws.
        Try
            ' Managed components are released only when disposing is True, meaning an explicit
            ' Dispose call; on the finalizer path they may already be finalized. The Nothing check
            ' covers forms whose designer code never created a container.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' This must run last and always, because the base class tears down the window and
            ' child controls after the container is released.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private _components As System.ComponentModel.IContainer

    Friend WithEvents Label19 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents GJ_Cover As CheckBox
    Friend WithEvents GJ_R1 As RadioButton
    Friend WithEvents GJ_R3 As RadioButton
    Friend WithEvents GJ_R2 As RadioButton
    Friend WithEvents LinkLabel3 As LinkLabel
    Friend WithEvents LinkLabel4 As LinkLabel

    Private _isClosing As Boolean
    Private _isBusy As Boolean
    Private _lastFolderPath As String
End Class
End Namespace
