Namespace EXCEL必备工具箱
Partial Class KeyColumnMergeForm
    Inherits System.Windows.Forms.Form

    Public WithEvents Label9 As Label
    Public WithEvents Label8 As Label
    Public WithEvents bHelp As Button
    Public WithEvents bExit As Button
    Public WithEvents Label7 As Label
    Public WithEvents ToolTip1 As ToolTip
    Public WithEvents Option6 As RadioButton
    Public WithEvents Option5 As RadioButton
    Public WithEvents Frame1 As GroupBox
    Friend WithEvents ComboBox1 As ComboBox
    Public WithEvents Option1 As RadioButton
    Public WithEvents Option2 As RadioButton
    Public WithEvents FirstColumnBox As ComboBox
    Public WithEvents Label4 As Label
    Public WithEvents Label3 As Label
    Public WithEvents Label1 As Label
    Public WithEvents Option8 As RadioButton
    Public WithEvents Option7 As RadioButton
    Public WithEvents Option3 As RadioButton
    Public WithEvents Option4 As RadioButton
    Public WithEvents Label5 As Label
    Friend WithEvents NumericUpDown1 As NumericUpDown
    Public WithEvents ConfirmButton As Button
    Public WithEvents Label6 As Label
    Public WithEvents Label2 As Label
    Friend WithEvents Frame2 As GroupBox
    Public WithEvents SecondColumnBox As ComboBox
    Friend WithEvents ComboBox2 As ComboBox
    Public WithEvents Frame3 As GroupBox
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents ProgressBar1 As ProgressBar
    Public WithEvents DataHelpButton As Button
    Public WithEvents DB_button1 As Button
    Public WithEvents DBbtnExit As Button
End Class
End Namespace
