Namespace EXCEL必备工具箱
Partial Class CellLocatorForm
    Inherits System.Windows.Forms.Form

    Public WithEvents ToolTip1 As ToolTip
    Public WithEvents Command3 As Button
    Public WithEvents Command1 As Button
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Public WithEvents QyCombo As ComboBox
    Public WithEvents StatisticsCombo As ComboBox
    Public WithEvents Label2 As Label
    Public WithEvents Command2 As Button
    Public WithEvents Label1 As Label
    Public WithEvents Text1 As TextBox
    Friend WithEvents TabPage2 As TabPage
    Public WithEvents ColorHelpButton As Button
    Public WithEvents YScom As ComboBox
    Public WithEvents Label3 As Label
    Friend WithEvents YsBjsRadio As RadioButton
    Friend WithEvents YsQjsRadio As RadioButton
    Public WithEvents Label4 As Label
    Friend WithEvents Button2 As Button
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents Label5 As Label
    Friend WithEvents TextBox1 As TextBox
    Public WithEvents ComboBox2 As ComboBox
    Public WithEvents Label6 As Label
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents RadioButton3 As RadioButton
    Friend WithEvents Label7 As Label
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents RadioButton4 As RadioButton
    Public WithEvents Combo1 As ComboBox
    Friend WithEvents RadioButton5 As RadioButton
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents LinkLabel1 As LinkLabel
End Class
End Namespace
