Namespace EXCEL必备工具箱
Partial Class MergeCellsForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents CG_N_each As NumericUpDown
    Friend WithEvents 按步长合并 As TabPage
    Public WithEvents Label4 As Label
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents nBCH As NumericUpDown
    Public WithEvents Label5 As Label
    Friend WithEvents nBCL As NumericUpDown
    Public WithEvents Label6 As Label
    Friend WithEvents Button3 As Button
    Friend WithEvents GroupBox5 As GroupBox
    Public WithEvents ComboBox2 As ComboBox
    Friend WithEvents CheckBox3 As CheckBox
    Public WithEvents CheckBox4 As CheckBox
    Public WithEvents Label7 As Label
    Friend WithEvents CheckBox5 As CheckBox
    Friend WithEvents CheckBox6 As CheckBox
    Friend WithEvents CheckBox7 As CheckBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents 合单元格排序 As TabPage
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Label10 As Label
    Friend WithEvents PX_QY As TextBox
    Friend WithEvents PX_QYselect As Button
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents PX_R2 As RadioButton
    Friend WithEvents PX_R1 As RadioButton
    Friend WithEvents Label13 As Label
    Friend WithEvents PX_KZ As CheckBox
    Friend WithEvents PX_COL1 As ComboBox
    Friend WithEvents Label14 As Label
    Friend WithEvents 合并单元格筛选 As TabPage
    Friend WithEvents Label16 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents 按背景色合并 As TabPage
    Public WithEvents Label18 As Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents BJScfx As System.Windows.Forms.CheckBox
    Public WithEvents BJScom As System.Windows.Forms.ComboBox
    Friend WithEvents BJShhf As System.Windows.Forms.CheckBox
    Public WithEvents BJScheck As System.Windows.Forms.CheckBox
    Public WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents BJSgs As System.Windows.Forms.GroupBox
    Friend WithEvents BJSsum As System.Windows.Forms.CheckBox
    Friend WithEvents BJSchkGS As System.Windows.Forms.CheckBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TJ_chkDL As System.Windows.Forms.CheckBox
    Public WithEvents OptionHbkz As System.Windows.Forms.RadioButton
    Friend WithEvents CG_chk_FBHBKZ As System.Windows.Forms.CheckBox
    Friend WithEvents 跨页合并单元格 As System.Windows.Forms.TabPage
End Class
End Namespace
