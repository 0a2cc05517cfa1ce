Namespace EXCEL必备工具箱
Partial Class TextExtractForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents ComboBox22 As ComboBox
    Friend WithEvents Label36 As Label
    Friend WithEvents Label35 As Label
    Friend WithEvents ComboBox21 As ComboBox
    Friend WithEvents NumericUpDown21 As NumericUpDown
    Friend WithEvents RadioButton2 As RadioButton
    Friend WithEvents NumericUpDown22 As NumericUpDown
    Friend WithEvents NumericUpDown32 As NumericUpDown
    Friend WithEvents Label38 As Label
    Friend WithEvents ComboBox32 As ComboBox
    Friend WithEvents Label39 As Label
    Friend WithEvents Label40 As Label
    Friend WithEvents ComboBox31 As ComboBox
    Friend WithEvents NumericUpDown31 As NumericUpDown
    Friend WithEvents RadioButton3 As RadioButton
    Friend WithEvents Label41 As Label
    Friend WithEvents GroupBox13 As GroupBox
    Friend WithEvents LB_example As Label
    Friend WithEvents Label43 As Label
    Friend WithEvents StatusLabel As Label
    Friend WithEvents Label45 As Label
    Friend WithEvents Label46 As Label
    Friend WithEvents LB_check2 As CheckBox
    Friend WithEvents LB_check1 As CheckBox
    Friend WithEvents Label42 As Label
    Friend WithEvents LB_check3 As CheckBox
    Friend WithEvents Tab正则 As TabPage
    Friend WithEvents EnableRegexCheckBox As CheckBox
    Friend WithEvents GroupBox16 As GroupBox
    Friend WithEvents QcRadioButton As RadioButton
    Friend WithEvents HqRadioButton As RadioButton
End Class
End Namespace
