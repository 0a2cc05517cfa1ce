Namespace EXCEL必备工具箱
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class KeyColumnMergeForm
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private _components As System.ComponentModel.IContainer

    Friend WithEvents DB_comKEY As System.Windows.Forms.ComboBox
    Friend WithEvents DB_ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents RowNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents HelpLink As System.Windows.Forms.LinkLabel
    Friend WithEvents AutoCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ChooseCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents DB_GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TimeStampLabel As System.Windows.Forms.Label

    Private _formLoaded As Object
    Friend WithEvents timer As System.Windows.Forms.Timer
    Private _isClosing As Boolean
    Private _firstWorksheet As Microsoft.Office.Interop.Excel.Worksheet
    Private _secondWorksheet As Microsoft.Office.Interop.Excel.Worksheet
    Private _thirdWorksheet As Microsoft.Office.Interop.Excel.Worksheet
    Private _savedKey As String
    Private _savedPath As String

    Public Sub New()
        ' This is set before InitializeComponent, so any handler raised while the designer code
        ' builds the controls already sees True. The field is typed Object, so reads return a
        ' boxed Boolean.
        _formLoaded = True
        ' The timer is created before InitializeComponent so its WithEvents handlers are attached
        ' before any control setup runs. It is not added to _components, so disposing that
        ' container does not reach it.
        timer = New System.Windows.Forms.Timer()
        _isClosing = False
        ' 此调用是设计器所必需的。
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base Dispose run even if releasing the components throws.
        Try
            ' _components stays Nothing when the designer registers no components. Managed objects
            ' are only touched when disposing is True, not on the finalizer path.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
