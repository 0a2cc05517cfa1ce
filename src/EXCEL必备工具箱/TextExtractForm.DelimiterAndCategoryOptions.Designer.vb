Namespace EXCEL必备工具箱
Partial Class TextExtractForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label31 As Label
    Friend WithEvents DC_R2_Check2 As CheckBox
    Friend WithEvents Label30 As Label
    Friend WithEvents DC_R2_N1 As NumericUpDown
    Friend WithEvents DC_R2 As RadioButton
    Friend WithEvents DC_R1_Check As CheckBox
    Friend WithEvents Label29 As Label
    Friend WithEvents DC_R1_N1 As NumericUpDown
    Friend WithEvents DC_R1 As RadioButton
    Friend WithEvents DC_R3_check As CheckBox
    Friend WithEvents Label32 As Label
    Friend WithEvents DC_R3_N1 As NumericUpDown
    Friend WithEvents DC_R3 As RadioButton
    Friend WithEvents Label34 As Label
    Friend WithEvents DC_example As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents GroupBox10 As GroupBox
    Friend WithEvents GroupBox11 As GroupBox
    Friend WithEvents LB_R1 As RadioButton
    Friend WithEvents LB_R1_XX3 As RadioButton
    Friend WithEvents LB_R1_XX2 As RadioButton
    Friend WithEvents LB_R1_XX1 As RadioButton
    Friend WithEvents Label33 As Label
    Friend WithEvents LB_N11 As NumericUpDown
    Friend WithEvents Label37 As Label
End Class
End Namespace
