Namespace EXCEL必备工具箱
Partial Class DuplicateValuesForm
    Inherits System.Windows.Forms.Form

    Public WithEvents ToolTip1 As ToolTip
    Friend WithEvents ColorDialog1 As ColorDialog
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Public WithEvents Frame1 As GroupBox
    Friend WithEvents Check6 As CheckBox
    Public WithEvents Option3 As RadioButton
    Friend WithEvents Check5 As CheckBox
    Friend WithEvents Check4 As CheckBox
    Public WithEvents Option2 As RadioButton
    Public WithEvents Command3 As Button
    Public WithEvents Option1 As RadioButton
    Public WithEvents StatusLabel As Label
    Public WithEvents Button1 As Button
    Friend WithEvents ProgressBar1 As ProgressBar
    Public WithEvents Button3 As Button
    Public WithEvents Button2 As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents Check3 As CheckBox
    Public WithEvents Check2 As CheckBox
    Public WithEvents Check1 As CheckBox
    Friend WithEvents Label1 As Label
End Class
End Namespace
