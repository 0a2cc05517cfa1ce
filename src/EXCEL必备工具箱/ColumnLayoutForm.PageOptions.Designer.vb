Namespace EXCEL必备工具箱
Partial Class ColumnLayoutForm
    Inherits System.Windows.Forms.Form

    Public WithEvents TitleButton As System.Windows.Forms.Button
    Public WithEvents ExitButton As System.Windows.Forms.Button
    Public WithEvents ApplyButton As System.Windows.Forms.Button
    Public WithEvents PageGroup As System.Windows.Forms.GroupBox
    Public WithEvents CaptionLabel5 As System.Windows.Forms.Label
    Public WithEvents CaptionLabel4 As System.Windows.Forms.Label
    Public WithEvents CaptionLabel3 As System.Windows.Forms.Label
    Public WithEvents CaptionLabel2 As System.Windows.Forms.Label
    Public WithEvents CaptionLabel1 As System.Windows.Forms.Label
    Public WithEvents AddSheetCheck As System.Windows.Forms.CheckBox
    Public WithEvents OptionsGroup As System.Windows.Forms.GroupBox
    Public WithEvents PrintTitleCheck As System.Windows.Forms.CheckBox
    Public WithEvents PageBreakCheck As System.Windows.Forms.CheckBox
    Public WithEvents ZoomCheck As System.Windows.Forms.CheckBox
    Public WithEvents PerPageHeaderCheck As System.Windows.Forms.CheckBox
    Public WithEvents ClearFormulaCheck As System.Windows.Forms.CheckBox
    Public WithEvents YL_链接方式 As System.Windows.Forms.CheckBox
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents HelpButton As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents FirstTab As System.Windows.Forms.TabPage
    Friend WithEvents SecondTab As System.Windows.Forms.TabPage
    Public WithEvents RangeHelpButton As System.Windows.Forms.Button
    Public WithEvents ConfirmButton As System.Windows.Forms.Button
    Public WithEvents RangeExitButton As System.Windows.Forms.Button
    Public WithEvents SelectButton As System.Windows.Forms.Button
    Friend WithEvents RowLimitUpDown As System.Windows.Forms.NumericUpDown
    Public WithEvents CaptionLabel6 As System.Windows.Forms.Label
    Friend WithEvents RangeGroup As System.Windows.Forms.GroupBox
    Friend WithEvents RangeTextBox As System.Windows.Forms.TextBox
End Class
End Namespace
