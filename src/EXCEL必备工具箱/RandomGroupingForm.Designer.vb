Namespace EXCEL必备工具箱
Partial Class RandomGroupingForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Label2 As Label
    Friend WithEvents CountInput As NumericUpDown
    Friend WithEvents Label1 As Label
    Friend WithEvents TotalSplitRadio As RadioButton
    Friend WithEvents SheetSplitRadio As RadioButton
    Friend WithEvents GroupTJ As GroupBox
    Friend WithEvents TotalCheckBox As CheckBox
    Friend WithEvents SheetCheckBox As CheckBox
    Friend WithEvents CrossCheckBox As CheckBox
    Friend WithEvents RadioTDTJ As RadioButton
    Friend WithEvents RadioCJ As RadioButton
    Friend WithEvents Button4 As Button
    Friend WithEvents LinkLabel1 As LinkLabel
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents ZeroDataCheckBox As CheckBox
    Friend WithEvents PartCheckBox As CheckBox
    Friend WithEvents LinkLabel2 As LinkLabel
    Friend WithEvents TotalCrossCheckBox As CheckBox
End Class
End Namespace
