Namespace EXCEL必备工具箱
Partial Class TableMergeForm
	Inherits System.Windows.Forms.Form

	Public WithEvents Check1 As System.Windows.Forms.CheckBox
	Public WithEvents Frame4 As System.Windows.Forms.GroupBox
	Public WithEvents Check2 As System.Windows.Forms.CheckBox
	Public WithEvents Check3 As System.Windows.Forms.CheckBox
	Public WithEvents CG_Combo1 As System.Windows.Forms.ComboBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Option4 As System.Windows.Forms.RadioButton
	Public WithEvents Option3 As System.Windows.Forms.RadioButton
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents CG_Option1 As System.Windows.Forms.RadioButton
	Public WithEvents CG_Option2 As System.Windows.Forms.RadioButton
	Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents CG_Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents ConfirmButton As System.Windows.Forms.Button
	Public WithEvents ApplyButton As System.Windows.Forms.Button
	Public WithEvents CG_Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents CG_Exit As System.Windows.Forms.Button
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents CG_Help As System.Windows.Forms.Button
	Public WithEvents ExtraOptionsCheck As System.Windows.Forms.CheckBox
End Class
End Namespace
