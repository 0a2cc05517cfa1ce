Imports Microsoft.Office.Interop

Namespace EXCEL必备工具箱
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ColumnLayoutForm
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Handles clauses bind to these WithEvents fields, so assigning a different control to a field
    ''' moves its event handlers to that control.
    ''' </summary>
    Friend WithEvents YL_TYBT As System.Windows.Forms.Button
    Friend WithEvents YL_Exit As System.Windows.Forms.Button
    Friend WithEvents YL_FL As System.Windows.Forms.Button
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents YL_DYYL As System.Windows.Forms.CheckBox
    Friend WithEvents YL_分页符 As System.Windows.Forms.CheckBox
    Friend WithEvents YL_缩放 As System.Windows.Forms.CheckBox
    Friend WithEvents YL_每页独立表头 As System.Windows.Forms.CheckBox
    Friend WithEvents YL_Help As System.Windows.Forms.Button
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents DL_Help As System.Windows.Forms.Button
    Friend WithEvents DL_QD As System.Windows.Forms.Button
    Friend WithEvents DL_exit As System.Windows.Forms.Button
    Friend WithEvents DL_SL As System.Windows.Forms.Button
    ''' <summary>
    ''' NumericUpDown.Value is Decimal, so counts read from these boxes need converting before they
    ''' serve as row or column numbers.
    ''' </summary>
    Friend WithEvents DL_MLLS As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DL_grp1 As System.Windows.Forms.GroupBox
    Friend WithEvents DL_QY As System.Windows.Forms.TextBox
    Friend WithEvents DL_QYselect As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents YL_MYLS As System.Windows.Forms.NumericUpDown
    Friend WithEvents YL_LastH As System.Windows.Forms.NumericUpDown
    Friend WithEvents YL_StartH As System.Windows.Forms.NumericUpDown
    Friend WithEvents MaxHourBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents MinLengthBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Group2Box As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents FirstButtonBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents EnableButtonCheck As System.Windows.Forms.CheckBox
    Friend WithEvents SecondButtonBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents Group3Box As System.Windows.Forms.GroupBox

    'YL=源列表
    'DL=导入列表
    Private SelectedRange As Excel.Range = Nothing
    Private _isInitializing As Boolean = True
    ''' <summary>
    ''' Shared, so there is one slot for the whole add-in rather than one per form; a second form
    ''' would overwrite what the first stored.
    ''' </summary>
    Private Shared ActiveInstance As ColumnLayoutForm

    ''' <summary>
    ''' Every control field stays Nothing until InitializeComponent runs, so any setup touching
    ''' controls must come after that call.
    ''' </summary>
    Public Sub New()

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally ensures the base form still releases its window handle even if disposing a
        ' component throws.
        Try
            ' On the finalizer path (disposing False) other managed objects may already be gone,
            ' so only the base call runs.
            If disposing Then
                If Not (_components Is Nothing) Then
                    _components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
End Namespace
