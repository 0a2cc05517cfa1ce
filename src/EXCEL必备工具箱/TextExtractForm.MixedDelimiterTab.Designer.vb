Namespace EXCEL必备工具箱
Partial Class TextExtractForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents R2Combo As System.Windows.Forms.ComboBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Dx5Radio As System.Windows.Forms.RadioButton
    Friend WithEvents Tab多种定界符 As System.Windows.Forms.TabPage
    Friend WithEvents DelimiterCombo1 As System.Windows.Forms.ComboBox
    Friend WithEvents DelimiterText5 As System.Windows.Forms.TextBox
    Friend WithEvents DelimiterText4 As System.Windows.Forms.TextBox
    Friend WithEvents DelimiterText3 As System.Windows.Forms.TextBox
    Friend WithEvents DelimiterText2 As System.Windows.Forms.TextBox
    Friend WithEvents DelimiterText1 As System.Windows.Forms.TextBox
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents DelimiterCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents DelimiterText6 As System.Windows.Forms.TextBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents R7combo As System.Windows.Forms.ComboBox
    Friend WithEvents R7CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents YsRqcRadio As System.Windows.Forms.RadioButton
    Friend WithEvents YsRhqRadio As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    Friend WithEvents DjfQcRadio As System.Windows.Forms.RadioButton
    Friend WithEvents DjfHqRadio As System.Windows.Forms.RadioButton
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents YcNumeric As System.Windows.Forms.NumericUpDown
End Class
End Namespace
