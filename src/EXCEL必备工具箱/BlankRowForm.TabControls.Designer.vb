Namespace EXCEL必备工具箱
Partial Class BlankRowForm
    Inherits System.Windows.Forms.Form

    Public WithEvents KL_Exit As System.Windows.Forms.Button
    Public WithEvents KL_QD As System.Windows.Forms.Button
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents KL_comJS As System.Windows.Forms.ComboBox
    Friend WithEvents KL_comKS As System.Windows.Forms.ComboBox
    Public WithEvents FL_HELP As System.Windows.Forms.Button
    Public WithEvents JGH_HELP As System.Windows.Forms.Button
    Public WithEvents BC_Help As System.Windows.Forms.Button
    Public WithEvents KL_HELP As System.Windows.Forms.Button
    Friend WithEvents JGH_Nper As System.Windows.Forms.NumericUpDown
    Friend WithEvents JGH_nJS As System.Windows.Forms.NumericUpDown
    Friend WithEvents JGH_nKS As System.Windows.Forms.NumericUpDown
    Friend WithEvents FL_cHLKH As System.Windows.Forms.CheckBox
    Friend WithEvents JGH_cHLYC As System.Windows.Forms.CheckBox
    Friend WithEvents 按指定值插入空行 As System.Windows.Forms.TabPage
    Friend WithEvents ZD_BZL As System.Windows.Forms.ComboBox
    Public WithEvents Label23 As System.Windows.Forms.Label
    Public WithEvents Label24 As System.Windows.Forms.Label
    Public WithEvents ZD_HELP As System.Windows.Forms.Button
    Public WithEvents ZD_SM As System.Windows.Forms.Button
    Public WithEvents ZD_Exit As System.Windows.Forms.Button
    Public WithEvents ZD_QD As System.Windows.Forms.Button
    Friend WithEvents ZD_cSYH As System.Windows.Forms.CheckBox
    Friend WithEvents ZD_nJS As System.Windows.Forms.NumericUpDown
    Friend WithEvents ZD_nKS As System.Windows.Forms.NumericUpDown
    Public WithEvents Label25 As System.Windows.Forms.Label
    Public WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents FL_nSL As System.Windows.Forms.NumericUpDown
    Friend WithEvents FL_nJS As System.Windows.Forms.NumericUpDown
    Friend WithEvents FL_nKS As System.Windows.Forms.NumericUpDown
    Friend WithEvents BC_nKS As System.Windows.Forms.NumericUpDown
    Friend WithEvents BC_nJS As System.Windows.Forms.NumericUpDown
    Friend WithEvents BC_nSL As System.Windows.Forms.NumericUpDown
    Friend WithEvents KL_nSL As System.Windows.Forms.NumericUpDown
End Class
End Namespace
