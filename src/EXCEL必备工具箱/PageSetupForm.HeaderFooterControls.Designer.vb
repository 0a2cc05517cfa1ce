Namespace EXCEL必备工具箱
Partial Class PageSetupForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents HeaderTextBox2 As TextBox
    Friend WithEvents FooterTextBox As TextBox
    Friend WithEvents vRIGHT As TextBox
    Friend WithEvents vLEFT As TextBox
    Friend WithEvents BottomMargin As TextBox
    Friend WithEvents vTOP As TextBox
    Friend WithEvents CenterHorizontal As CheckBox
    Friend WithEvents CenterVertical As CheckBox
    Friend WithEvents PrintGridlines As CheckBox
    Friend WithEvents PaperSize As ComboBox
    Friend WithEvents PrintArea As CheckBox
    Friend WithEvents PrintAreaText As TextBox
    Friend WithEvents Button1 As Button
    Public WithEvents Button2 As Button
    Friend WithEvents PrintButton As Button
    Friend WithEvents PrintTitlesText As TextBox
    Friend WithEvents PrintTitlesCheck As CheckBox
    Friend WithEvents NormalMarginsRadio As RadioButton
    Friend WithEvents GroupBox5 As GroupBox
    Public WithEvents YJright As TextBox
    Public WithEvents Label7 As Label
    Public WithEvents YJmiddle As TextBox
    Public WithEvents Label8 As Label
    Public WithEvents HeaderLeftText As TextBox
    Public WithEvents Label9 As Label
    Public WithEvents Label10 As Label
    Public WithEvents YMright As TextBox
    Public WithEvents Label6 As Label
    Public WithEvents YMmiddle As TextBox
    Public WithEvents Label5 As Label
    Public WithEvents YMleft As TextBox
    Public WithEvents Label4 As Label
End Class
End Namespace
