Namespace EXCEL必备工具箱
Partial Class TaxCalculatorForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents Text1 As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Option3 As RadioButton
    Friend WithEvents Option1 As RadioButton
    Friend WithEvents Text4 As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Text2 As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Text3 As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Button2 As Button
    Friend WithEvents Button11 As Button
    Friend WithEvents Button3 As Button
    Public WithEvents Label13 As Label
    Public WithEvents Label14 As Label
    Public WithEvents Label15 As Label
    Public WithEvents Label17 As Label
    Public WithEvents Label18 As Label
    Public WithEvents Label26 As Label
    Public WithEvents Label27 As Label
    Friend WithEvents Label29 As Label
    Public WithEvents Label16 As Label
    Public WithEvents Label7 As Label
    Public WithEvents Label8 As Label
    Public WithEvents Label9 As Label
    Public WithEvents Label10 As Label
    Public WithEvents Label11 As Label
    Public WithEvents Label12 As Label
    Public WithEvents Label30 As Label
    Public WithEvents Label31 As Label
    Friend WithEvents Option2 As RadioButton
    Public WithEvents Label61 As Label
    Public WithEvents Label62 As Label
    Friend WithEvents Label55 As Label
    Friend WithEvents Label56 As Label
    Friend WithEvents Label34 As Label
    Friend WithEvents Label35 As Label
    Friend WithEvents Label36 As Label
    Friend WithEvents Label57 As Label
    Friend WithEvents Button5 As Button
End Class
End Namespace
