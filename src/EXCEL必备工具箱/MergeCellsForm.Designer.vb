Namespace EXCEL必备工具箱
Partial Class MergeCellsForm
  Inherits System.Windows.Forms.Form

  Public WithEvents Command2 As System.Windows.Forms.Button
  Public WithEvents Command1 As System.Windows.Forms.Button
  Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
  Public WithEvents Frame1 As System.Windows.Forms.GroupBox
  Public WithEvents Check1 As System.Windows.Forms.CheckBox
  Public WithEvents Check2 As System.Windows.Forms.CheckBox
  Public WithEvents Combo1 As System.Windows.Forms.ComboBox
  Public WithEvents Frame3 As System.Windows.Forms.GroupBox
  Public WithEvents CG_Opt_LX As System.Windows.Forms.RadioButton
  Public WithEvents CG_Opt_each As System.Windows.Forms.RadioButton
  Public WithEvents Frame2 As System.Windows.Forms.GroupBox
  Public WithEvents CG_Opt_HX As System.Windows.Forms.RadioButton
  Public WithEvents CG_Opt_ZX As System.Windows.Forms.RadioButton
  Public WithEvents Option2 As System.Windows.Forms.RadioButton
  Public WithEvents Option1 As System.Windows.Forms.RadioButton
  Friend WithEvents HHF As System.Windows.Forms.CheckBox
  Public WithEvents Button1 As Button
  Friend WithEvents TabControl1 As TabControl
  Friend WithEvents 常规合并 As TabPage
  Friend WithEvents 带条件合并 As TabPage
  Friend WithEvents Button2 As Button
  Friend WithEvents Label2 As Label
  Friend WithEvents GroupBox1 As GroupBox
  Friend WithEvents Radio2 As RadioButton
  Friend WithEvents Radio1 As RadioButton
  Friend WithEvents GroupBox3 As GroupBox
  Public WithEvents ComboBox1 As ComboBox
  Friend WithEvents CheckBox1 As CheckBox
  Public WithEvents CheckBox2 As CheckBox
End Class
End Namespace
