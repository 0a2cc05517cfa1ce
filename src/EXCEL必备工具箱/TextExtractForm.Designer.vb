Namespace EXCEL必备工具箱
Partial Class TextExtractForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents FormatRadio2 As RadioButton
    Friend WithEvents FormatRadio1 As RadioButton
    Friend WithEvents CG_GroupDX As GroupBox
    Friend WithEvents DxRadio7 As RadioButton
    Friend WithEvents DxRadio6 As RadioButton
    Friend WithEvents DxRadio3 As RadioButton
    Friend WithEvents DxRadio2 As RadioButton
    Friend WithEvents DxRadio1 As RadioButton
    Friend WithEvents btnComfirm As Button
    Friend WithEvents btnExit As Button
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents ModeRadio2 As RadioButton
    Friend WithEvents ModeRadio1 As RadioButton
    Friend WithEvents CG_notPrintChar As CheckBox
    Friend WithEvents SwCheck As CheckBox
    Friend WithEvents FormatRadio3 As RadioButton
    Friend WithEvents DxRadio4 As RadioButton
    Friend WithEvents FgfCheck As CheckBox
    Friend WithEvents FgfCombo As ComboBox
    Friend WithEvents btnHelp As Button
    Friend WithEvents CG_cAllBlank As CheckBox
End Class
End Namespace
