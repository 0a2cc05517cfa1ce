Namespace EXCEL必备工具箱
Partial Class SheetRenameForm
    Inherits System.Windows.Forms.Form

    Public WithEvents FirstOptionRadio As RadioButton
    Public WithEvents Label8 As Label
    Public WithEvents InputTextBox As TextBox
    Public WithEvents Label3 As Label
    Public WithEvents _SSTab1_TabPage2 As TabPage
    Public WithEvents Label5 As Label
    Public WithEvents Label9 As Label
    Public WithEvents ChoiceRadio As RadioButton
    Public WithEvents ThirdOptionRadio As RadioButton
    Public WithEvents OutputTextBox As TextBox
    Public WithEvents Label4 As Label
    Public WithEvents Label13 As Label
    Public WithEvents Label14 As Label
    Public WithEvents Label15 As Label
    Public WithEvents DataRadio As RadioButton
    Public WithEvents ReportRadio As RadioButton
    Public WithEvents _SSTab1_TabPage4 As TabPage
    Public WithEvents Label11 As Label
    Public WithEvents Label10 As Label
    Public WithEvents ValueTextBox As TextBox
    Public WithEvents FormulaTextBox As TextBox
    Public WithEvents _SSTab1_TabPage3 As TabPage
    Public WithEvents Label7 As Label
    Public WithEvents SecondOptionRadio As RadioButton
    Public WithEvents _SSTab1_TabPage0 As TabPage
    Public WithEvents Achk As CheckBox
    Public WithEvents ModeRadio As RadioButton
    Public WithEvents ExtraRadio As RadioButton
    Public WithEvents NameTextBox As TextBox
    Public WithEvents Label1 As Label
    Public WithEvents Label2 As Label
    Public WithEvents ToolTip1 As ToolTip
    Public WithEvents Option3 As RadioButton
    Public WithEvents Option2 As RadioButton
    Public WithEvents Command1 As Button
    Public WithEvents Command2 As Button
    Public WithEvents Check1 As CheckBox
    Public WithEvents TabControl1 As TabControl
    Public WithEvents _SSTab1_TabPage1 As TabPage
    Public WithEvents ActiveRadio As RadioButton
    Public WithEvents ActionRadio As RadioButton
    Public WithEvents Label6 As Label
End Class
End Namespace
