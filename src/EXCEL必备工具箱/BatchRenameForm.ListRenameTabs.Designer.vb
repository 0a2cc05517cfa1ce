Namespace EXCEL必备工具箱
Partial Class BatchRenameForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label20 As Label
    Friend WithEvents InputTextBox3 As TextBox
    Friend WithEvents EnableOptionCheck As CheckBox
    Friend WithEvents TabPage3 As TabPage
    Public WithEvents Label29 As Label
    Public WithEvents Label30 As Label
    Public WithEvents Label31 As Label
    Public WithEvents SourceTextBox As TextBox
    Public WithEvents Label44 As Label
    Public WithEvents ApplyButton As Button
    Public WithEvents CheckBox1 As CheckBox
    Friend WithEvents Label47 As Label
    Friend WithEvents Label48 As Label
    Public WithEvents CheckBox2 As CheckBox
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents PrefixTextBox As TextBox
    Friend WithEvents PrefixCheck As CheckBox
    Friend WithEvents SuffixTextBox As TextBox
    Friend WithEvents SuffixCheck As CheckBox
    Friend WithEvents GroupBox5 As GroupBox
    Public WithEvents RunButton As Button
    Friend WithEvents NameTemplateBox As TextBox
    Friend WithEvents BrowseButton As Button
    Friend WithEvents Label50 As Label
    Public WithEvents ML_rename As Button
    Public WithEvents ML_TabControl As TabControl
    Public WithEvents TabPage10 As TabPage
    Public WithEvents Label52 As Label
    Public WithEvents Label53 As Label
    Public WithEvents Panel1 As Panel
    Public WithEvents OutputFolderBox As TextBox
    Public WithEvents SortAscendingRadio As RadioButton
    Public WithEvents SortDescendingRadio As RadioButton
    Public WithEvents Label54 As Label
    Public WithEvents TabPage11 As TabPage
    Friend WithEvents MaxItemsUpDown As NumericUpDown
End Class
End Namespace
