Namespace EXCEL必备工具箱
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SplitSheetForm
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try only guarantees ordering: the container goes first, then the base form, and any
        ' exception from the container still propagates after the base call.
        Try
            ' Disposing is False when the call comes from the finalizer, and other managed objects
            ' must not be touched then, so the container is only disposed on an explicit Dispose.
            ' AndAlso skips the call when no container was ever created.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' Base disposal sits in Finally so the form's own handle and child controls are still
            ' released even if disposing the component container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private _components As System.ComponentModel.IContainer

    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
    Friend WithEvents Command3 As System.Windows.Forms.Button
    Friend WithEvents Command2 As System.Windows.Forms.Button
    Friend WithEvents Command1 As System.Windows.Forms.Button
    Friend WithEvents Option3 As System.Windows.Forms.RadioButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents SkipBlankCheck As System.Windows.Forms.CheckBox
    Friend WithEvents Check3 As System.Windows.Forms.CheckBox
    Friend WithEvents Frame6 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Option1 As System.Windows.Forms.RadioButton
    Friend WithEvents Option2 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ResetButton As System.Windows.Forms.Button
    Friend WithEvents StartCounter As System.Windows.Forms.NumericUpDown
    Friend WithEvents EndCounter As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ND21 As System.Windows.Forms.NumericUpDown
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents ChkYXX As System.Windows.Forms.CheckBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents cCOL As System.Windows.Forms.ComboBox
    Friend WithEvents chkADD As System.Windows.Forms.CheckBox
    Friend WithEvents 快速分割 As System.Windows.Forms.TabPage
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents KS_LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents KS_ND21 As System.Windows.Forms.NumericUpDown
    Friend WithEvents KS_DDbth2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents KS_DDbth1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents KS_ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents KS_cCOL As System.Windows.Forms.ComboBox
    Friend WithEvents DY_GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents FzqtCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents DY_NameEnd As System.Windows.Forms.TextBox
    Friend WithEvents DY_FixedName As System.Windows.Forms.TextBox
    Friend WithEvents DY_Note As System.Windows.Forms.CheckBox
    Friend WithEvents DY_Formula As System.Windows.Forms.CheckBox
    Friend WithEvents FormatCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents DY_GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents DY_GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents DdRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents TyRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents XlsRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents XlsxRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents DetailsLink As System.Windows.Forms.LinkLabel
    Friend WithEvents DY_GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents DY_SaveMLtext As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents KS_CSV As System.Windows.Forms.RadioButton
    Friend WithEvents DY_csv As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' Public and never set here, so it is Nothing until a caller assigns it. Readers must handle
    ''' Nothing as well as an empty string.
    ''' </summary>
    Public SelectedSheetName As String

    ''' <summary>
    ''' Defaults to False until some code sets it.
    ''' </summary>
    Private StateFlag As Boolean

    ''' <summary>
    ''' Typed as Object, so any member access on it is late bound and only checked at run time. It
    ''' is Nothing until assigned.
    ''' </summary>
    Private _savedState As Object

    ''' <summary>
    ''' Shared, so one reference is visible to every caller in the AppDomain rather than per form.
    ''' It starts as Nothing, and the Dispose above never clears it, so a closed form stays
    ''' reachable through it until it is reassigned.
    ''' </summary>
    Private Shared DefaultInstance As SplitSheetForm
End Class
End Namespace
