Namespace EXCEL必备工具箱
Partial Class TaxCalculatorForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents NewText1 As TextBox
    Friend WithEvents newLabel1 As Label
    Friend WithEvents NewOption3 As RadioButton
    Friend WithEvents NewOption2 As RadioButton
    Friend WithEvents NewOption1 As RadioButton
    Friend WithEvents NewButton1 As Button
    Friend WithEvents NewLabel3 As Label
    Friend WithEvents NewJS As TextBox
    Friend WithEvents NewLabel2 As Label
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents NewText4 As TextBox
    Friend WithEvents NewLabel5 As Label
    Friend WithEvents NewText3 As TextBox
    Friend WithEvents NewLabel4 As Label
    Friend WithEvents NewText2 As TextBox
    Friend WithEvents NewLabel6 As Label
    Friend WithEvents NewButton2 As Button
    Friend WithEvents NewButton3 As Button
    Public WithEvents Frame4 As GroupBox
    Public WithEvents Label28 As Label
    Public WithEvents Label25 As Label
    Public WithEvents Label24 As Label
    Public WithEvents Label23 As Label
    Public WithEvents Label22 As Label
    Public WithEvents Label21 As Label
    Public WithEvents Label20 As Label
    Public WithEvents Label19 As Label
    Friend WithEvents Button4 As Button
    Friend WithEvents Button6 As Button
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents AmountBox As TextBox
    Friend WithEvents Label2 As Label
End Class
End Namespace
