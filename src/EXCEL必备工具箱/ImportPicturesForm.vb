Imports System.Drawing.Printing

Namespace EXCEL必备工具箱
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ImportPicturesForm
    Inherits System.Windows.Forms.Form

    Private _isInitializing As Boolean = False
    Private _hasLoaded As Boolean = True
    Private _isLoading As Boolean = True
    ''' <summary>
    ''' No initializer, so both scale fields start at 0.
    ''' </summary>
    Private _scaleFactor As Single
    Private _cachedScale As Single
    Private _isDirty As Boolean = False
    Private _selectedIndex As Integer = 0
    Private _isBusy As Boolean = False

    ''' <summary>
    ''' Shared, so there is one slot for all instances. Assigning another form replaces the earlier
    ''' reference.
    ''' </summary>
    Friend Shared _instance As ImportPicturesForm

    ''' <summary>
    ''' InitializeComponent must run before any control field is used, because until then every
    ''' WithEvents field below is Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the components container
        ' throws, so the form's own handle is still released.
        Try
            ' When disposing is False the call comes from the finalizer, and other managed objects
            ' must not be touched. The null check covers forms with no container components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As Label
    Friend WithEvents LinkLabel5 As LinkLabel
    Friend WithEvents LinkLabel6 As LinkLabel
    Friend WithEvents DRTP_chkCM As CheckBox
    Friend WithEvents LinkLabel7 As LinkLabel
    Friend WithEvents grpFW As GroupBox
    Friend WithEvents FW_ZWJJ As CheckBox
    Friend WithEvents FW5 As RadioButton
    Friend WithEvents FW4 As RadioButton
    Friend WithEvents FW3 As RadioButton
    Friend WithEvents FW2 As RadioButton
    Friend WithEvents FW1 As RadioButton
    Friend WithEvents grpTPWJJ As GroupBox
    Friend WithEvents Label4 As Label
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents ProgressBar2 As ProgressBar
    Friend WithEvents LinkLabel8 As LinkLabel
    Friend WithEvents Label3 As Label
    Friend WithEvents nUpDownBlank As NumericUpDown
End Class
End Namespace
