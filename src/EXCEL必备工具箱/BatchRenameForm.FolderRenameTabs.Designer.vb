Namespace EXCEL必备工具箱
Partial Class BatchRenameForm
    Inherits System.Windows.Forms.Form

    Public WithEvents SSTAB2 As TabControl
    Public WithEvents TabPage5 As TabPage
    Public WithEvents Label33 As Label
    Public WithEvents WJJadd As TextBox
    Public WithEvents WJJbefore As RadioButton
    Public WithEvents WJJafter As RadioButton
    Public WithEvents Label34 As Label
    Public WithEvents TabPage6 As TabPage
    Public WithEvents Label35 As Label
    Public WithEvents Label36 As Label
    Public WithEvents Label37 As Label
    Public WithEvents RangeRowsOption As RadioButton
    Public WithEvents RangeColumnsOption As RadioButton
    Public WithEvents TabPage7 As TabPage
    Public WithEvents SearchTextBox As TextBox
    Public WithEvents ReplaceTextBox As TextBox
    Public WithEvents Label38 As Label
    Public WithEvents Label39 As Label
    Public WithEvents TabPage8 As TabPage
    Public WithEvents DuplicateKeepOption As RadioButton
    Public WithEvents DuplicateRemoveOption As RadioButton
    Public WithEvents Label40 As Label
    Public WithEvents Label41 As Label
    Public WithEvents Label42 As Label
    Friend WithEvents TabPage9 As TabPage
    Public WithEvents Label43 As Label
    Public WithEvents SortAscendingOption As RadioButton
    Public WithEvents Label45 As Label
    Public WithEvents SortDescendingOption As RadioButton
    Public WithEvents SortKeyTextBox As TextBox
    Public WithEvents Label46 As Label
    Public WithEvents Label51 As Label
    Public WithEvents GroupBox1 As GroupBox
    Public WithEvents KzmTextBox As TextBox
    Public WithEvents ChangeKZM As CheckBox
    Friend WithEvents Label27 As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents KzmCountUpDown As NumericUpDown
    Friend WithEvents SecondCountUpDown As NumericUpDown
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents ThirdOptionCheckBox As CheckBox
    Friend WithEvents ExtraTextBox2 As TextBox
    Friend WithEvents ExtraSecondTextBox As TextBox
    Friend WithEvents ExtraOptionCheckBox As CheckBox
    Friend WithEvents KzmSuffixCheckBox As CheckBox
    Friend WithEvents KzmSuffixTextBox As TextBox
End Class
End Namespace
