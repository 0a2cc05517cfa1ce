Namespace EXCEL必备工具箱
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class BatchCellToolsForm
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private _components As System.ComponentModel.IContainer

    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents 公式 As System.Windows.Forms.TabPage
    Friend WithEvents 字符 As System.Windows.Forms.TabPage
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label

    Private _isInitialized As Boolean
    ''' <summary>
    ''' These are public fields, so code outside the form can read or set them at any time,
    ''' including before the form is shown.
    ''' </summary>
    Public THpzSource As String
    Public THpzObject As String
    Public DQPZposition As Integer

    Public Sub New()
        MyBase.New()
        ' Set before InitializeComponent, so any handler that fires while the controls are being
        ' built already sees True.
        _isInitialized = True
        ' Set to zero before InitializeComponent, so handlers raised while the controls are built
        ' read zero.
        DQPZposition = 0
        Call InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' When disposing is False the call comes from the finalizer, so managed objects are
            ' left alone. The container can also be Nothing when no component was registered in
            ' it.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base Form still releases its own resources even when
            ' disposing the component container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
