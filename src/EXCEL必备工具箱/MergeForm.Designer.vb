Namespace EXCEL必备工具箱
Partial Class MergeForm
    Inherits System.Windows.Forms.Form

    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents Option5 As System.Windows.Forms.RadioButton
    Public WithEvents Option6 As System.Windows.Forms.RadioButton
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents VScroll1 As System.Windows.Forms.VScrollBar
    Public WithEvents Text2 As System.Windows.Forms.TextBox
    Public WithEvents Check1 As System.Windows.Forms.CheckBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Check2 As System.Windows.Forms.CheckBox
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Option3 As System.Windows.Forms.RadioButton
    Public WithEvents Option2 As System.Windows.Forms.RadioButton
    Public WithEvents Option1 As System.Windows.Forms.RadioButton
    Friend WithEvents HeaderMergeCheck As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents 常规合并 As TabPage
    Friend WithEvents 拼合式合并 As TabPage
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Public WithEvents GroupBox1 As GroupBox
    Public WithEvents PH_Combo1 As ComboBox
    Public WithEvents Label4 As Label
    Public WithEvents Frame4 As GroupBox
    Public WithEvents PH_NoFormula As CheckBox
End Class
End Namespace
