Namespace EXCEL必备工具箱
Partial Class MoveColumnsForm
    Inherits System.Windows.Forms.Form

    Public WithEvents Combo3 As ComboBox
    Public WithEvents Combo2 As ComboBox
    Public WithEvents Frame1 As GroupBox
    Public WithEvents Check1 As CheckBox
    Public WithEvents Combo1 As ComboBox
    Public WithEvents Label1 As Label
    Public WithEvents Command3 As Button
    Public WithEvents Command2 As Button
    Public WithEvents List1 As ListBox
    Public WithEvents Command1 As Button
    Public WithEvents Label5 As Label
    Public WithEvents Label4 As Label
    Public WithEvents Label3 As Label
    Public WithEvents Label2 As Label
    Public WithEvents Button1 As Button
    Friend WithEvents TabControl1 As TabControl
    Public WithEvents GroupBox1 As GroupBox
    Public WithEvents ZDY_Combo1 As ComboBox
    Public WithEvents Label6 As Label
    Public WithEvents Label7 As Label
    Public WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents GroupBox2 As GroupBox
    Public WithEvents Label13 As Label
    Public WithEvents Label12 As Label
    Public WithEvents Label11 As Label
    Public WithEvents ZDY_Button4 As Button
    Public WithEvents ZDY_Button3 As Button
    Public WithEvents ZDY_Button2 As Button
End Class
End Namespace
