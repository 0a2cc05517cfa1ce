Namespace EXCEL必备工具箱
Partial Class BatchCellToolsForm
    Inherits System.Windows.Forms.Form

    Public WithEvents Command42 As Button
    Public WithEvents Frame2 As GroupBox
    Public WithEvents WorkbookScopeOption As RadioButton
    Public WithEvents SheetScopeOption As RadioButton
    Public WithEvents FirstRadioButton As RadioButton
    Friend WithEvents ToolTip1 As ToolTip
    Public WithEvents Button1 As Button
    Public WithEvents Button2 As Button
    Public WithEvents 读取超链接内容 As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents 批注 As TabPage
    Friend WithEvents 颜色 As TabPage
    Friend WithEvents 超链接 As TabPage
    Friend WithEvents 删除 As TabPage
    Friend WithEvents 简繁 As TabPage
    Friend WithEvents 其他 As TabPage
    Public WithEvents 替换批注内容 As Button
    Friend WithEvents LinkLabel1 As LinkLabel
    Friend WithEvents Label2 As Label
    Public WithEvents Button3 As Button

    Public WithEvents Button5 As Button
    Public WithEvents Button6 As Button
    Public WithEvents Button4 As Button
    Public WithEvents Button7 As Button
    Friend WithEvents chk_PLnotClosing As CheckBox
End Class
End Namespace
