Namespace EXCEL必备工具箱
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImageFileToolsForm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private _components As System.ComponentModel.IContainer

    Friend WithEvents TZ_GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PrimaryRadio As System.Windows.Forms.RadioButton
    Friend WithEvents SecondaryRadio As System.Windows.Forms.RadioButton
    Friend WithEvents TZ_Button1 As System.Windows.Forms.Button
    Friend WithEvents TZ_Button2 As System.Windows.Forms.Button
    Friend WithEvents TZ_Button3 As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ZH_cbFormat As System.Windows.Forms.ComboBox
    Friend WithEvents TZ_txtHeight As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BlCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents BlComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TZ_GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents FirstCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SecondCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TZ_ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TZ_GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents SecondModeRadio As System.Windows.Forms.RadioButton
    Friend WithEvents FirstModeRadio As System.Windows.Forms.RadioButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TZ_chkZML As System.Windows.Forms.CheckBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents XZ_GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents XZ_GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents XZ_chkZML As System.Windows.Forms.CheckBox
    Friend WithEvents XZ_XQ2 As System.Windows.Forms.RadioButton
    Friend WithEvents XZ_XQ1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents XZ_Button1 As System.Windows.Forms.Button
    Friend WithEvents XZ_Button2 As System.Windows.Forms.Button
    Friend WithEvents XZ_Button3 As System.Windows.Forms.Button
    Friend WithEvents XZ_ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents XZ_GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents XZ_chk2 As System.Windows.Forms.CheckBox
    Friend WithEvents XZ_chk1 As System.Windows.Forms.CheckBox
    Friend WithEvents XZ_R7 As System.Windows.Forms.RadioButton
    Friend WithEvents XZ_R6 As System.Windows.Forms.RadioButton
    Friend WithEvents XZ_R3 As System.Windows.Forms.RadioButton
    Friend WithEvents XZ_R5 As System.Windows.Forms.RadioButton
    Friend WithEvents XZ_R4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioOptionTwo As System.Windows.Forms.RadioButton
    Friend WithEvents RadioOptionOne As System.Windows.Forms.RadioButton
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TM_Button1 As System.Windows.Forms.Button
    Friend WithEvents TM_Button2 As System.Windows.Forms.Button
    Friend WithEvents TM_Button3 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ZmlCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents XqRadioTwo As System.Windows.Forms.RadioButton
    Friend WithEvents XqRadioOne As System.Windows.Forms.RadioButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TM_ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TM_alpha As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TM_checkALL As System.Windows.Forms.CheckBox
    Friend WithEvents RadioOptionThree As System.Windows.Forms.RadioButton
    Friend WithEvents TZ_R3_left As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TZ_R3_down As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents UpNumeric As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TZ_R3_right As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ZH_chkZML As System.Windows.Forms.CheckBox
    Friend WithEvents ZH_XQ2 As System.Windows.Forms.RadioButton
    Friend WithEvents ZH_XQ1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents ZH_change As System.Windows.Forms.Button
    Friend WithEvents ZH_exit As System.Windows.Forms.Button
    Friend WithEvents ZH_help As System.Windows.Forms.Button
    Friend WithEvents FBL_change As System.Windows.Forms.Button
    Friend WithEvents FBL_Exit As System.Windows.Forms.Button
    Friend WithEvents FBL_help As System.Windows.Forms.Button
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents TZ_nHLdX As System.Windows.Forms.NumericUpDown
    Friend WithEvents TZ_txtWidth As System.Windows.Forms.TextBox
    Friend WithEvents ZH_ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents FBL_ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents FBL_chkZML As System.Windows.Forms.CheckBox
    Friend WithEvents FBL_XQ2 As System.Windows.Forms.RadioButton
    Friend WithEvents FBL_XQ1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents FBL_DPI As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label

    Private _cancelRequested As Boolean = True
    Private _isBusy As Boolean = False
    Friend Shared Instance As ImageFileToolsForm
End Class
End Namespace
