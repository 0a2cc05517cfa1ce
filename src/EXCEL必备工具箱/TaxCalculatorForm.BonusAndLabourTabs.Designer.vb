Namespace EXCEL必备工具箱
Partial Class TaxCalculatorForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents QNButton2 As Button
    Friend WithEvents QNButton3 As Button
    Friend WithEvents Nyjgs As TextBox
    Friend WithEvents NLabel49 As Label
    Friend WithEvents LinkLabel2 As LinkLabel
    Friend WithEvents GroupBox10 As GroupBox
    Friend WithEvents QNText4 As TextBox
    Friend WithEvents Label51 As Label
    Friend WithEvents QNText3 As TextBox
    Friend WithEvents Label53 As Label
    Friend WithEvents Button16 As Button
    Friend WithEvents QNtext1 As TextBox
    Friend WithEvents QNlabel1 As Label
    Friend WithEvents Button14 As Button
    Friend WithEvents Button15 As Button
    Friend WithEvents NText7 As TextBox
    Friend WithEvents NLabel7 As Label
    Friend WithEvents LinkLabel3 As LinkLabel
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents Button9 As Button
    Friend WithEvents Button10 As Button
    Friend WithEvents LWbutton3 As Button
    Friend WithEvents tLWJE As TextBox
    Friend WithEvents Label37 As Label
    Friend WithEvents LWbutton1 As Button
    Friend WithEvents LWbutton2 As Button
    Friend WithEvents Label49 As Label
    Public WithEvents GroupBox12 As GroupBox
    Public WithEvents Label59 As Label
    Public WithEvents Label60 As Label
End Class
End Namespace
