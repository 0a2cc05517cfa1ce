Namespace EXCEL必备工具箱
Partial Class BatchRenameForm
    Inherits System.Windows.Forms.Form

    Public WithEvents Label55 As Label
    Public WithEvents Label56 As Label
    Public WithEvents Label57 As Label
    Public WithEvents RowRangeRadio As RadioButton
    Public WithEvents ColumnRangeRadio As RadioButton
    Public WithEvents TabPage12 As TabPage
    Public WithEvents FirstValueTextBox As TextBox
    Public WithEvents SecondValueTextBox As TextBox
    Public WithEvents Label58 As Label
    Public WithEvents Label59 As Label
    Public WithEvents TabPage13 As TabPage
    Friend WithEvents CountSpin As NumericUpDown
    Public WithEvents BlankRowsRadio As RadioButton
    Public WithEvents BlankColumnsRadio As RadioButton
    Public WithEvents Label60 As Label
    Public WithEvents Label61 As Label
    Public WithEvents Label62 As Label
    Friend WithEvents TabPage14 As TabPage
    Public WithEvents Label63 As Label
    Public WithEvents FirstOptionRadio As RadioButton
    Public WithEvents Label64 As Label
    Public WithEvents ModeDetailRadio As RadioButton
    Public WithEvents InputTextBox2 As TextBox
    Public WithEvents Label65 As Label
    Friend WithEvents TabPage15 As TabPage
    Public WithEvents Label66 As Label
    Public WithEvents Label67 As Label
    Public WithEvents Label68 As Label
    Public WithEvents CellTextBox As TextBox
    Public WithEvents Label69 As Label
    Public WithEvents Label70 As Label
    Public WithEvents ML_Help As Button
    Public WithEvents ML_exit As Button
    Friend WithEvents Label72 As Label
    Friend WithEvents Label71 As Label
    Friend WithEvents Label49 As Label
    Friend WithEvents ML_QYbutton As Button
    Friend WithEvents QYbutton As Button
    Friend WithEvents Button6 As Button
    Friend WithEvents Label73 As Label
    Public WithEvents Label74 As Label
    Friend WithEvents ScdwfCheckBox As CheckBox
    Friend WithEvents ZJafterSL As NumericUpDown
    Friend WithEvents ZJbeforeSL As NumericUpDown
End Class
End Namespace
