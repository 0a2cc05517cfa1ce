Namespace EXCEL必备工具箱
Partial Class PageSetupForm
    Inherits System.Windows.Forms.Form

    Public WithEvents Frame1 As GroupBox
    Friend WithEvents NumericUpDown1 As NumericUpDown
    Friend WithEvents MH As CheckBox
    Public WithEvents Option2 As RadioButton
    Public WithEvents Option1 As RadioButton
    Public WithEvents Option3 As RadioButton
    Public WithEvents Label1 As Label
    Public WithEvents Text2 As TextBox
    Public WithEvents Command1 As Button
    Public WithEvents Command2 As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents ZX As RadioButton
    Friend WithEvents HX As RadioButton
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents vSFBL As NumericUpDown
    Friend WithEvents Label3 As Label
    Friend WithEvents SWG As CheckBox
    Friend WithEvents SWK As CheckBox
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents BorderCheckBox As CheckBox
    Friend WithEvents cTOP As CheckBox
    Friend WithEvents YJ As CheckBox
    Friend WithEvents YM As CheckBox
    Friend WithEvents cRIGHT As CheckBox
    Friend WithEvents cLEFT As CheckBox
    Friend WithEvents cBOT As CheckBox
    Friend WithEvents cSFBL As CheckBox
End Class
End Namespace
