Namespace EXCEL必备工具箱
Partial Class MultiBookFindReplaceForm
    Inherits System.Windows.Forms.Form

    Public WithEvents YiTimestampLabel As System.Windows.Forms.Label
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents YI_Text3 As System.Windows.Forms.TextBox
    Public WithEvents YI_Text2 As System.Windows.Forms.TextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents YI_THbutton As System.Windows.Forms.Button
    Public WithEvents YI_Exit As System.Windows.Forms.Button
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents YI_CZbutton As System.Windows.Forms.Button
    Friend WithEvents YI_PP As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents YI_Help As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents YI_CheckBox4 As System.Windows.Forms.CheckBox
    Public WithEvents YI_sheetR2 As System.Windows.Forms.RadioButton
    Friend WithEvents Y1_N1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Public WithEvents YI_sheetR1 As System.Windows.Forms.RadioButton
    Friend WithEvents YI_MH As System.Windows.Forms.CheckBox
    Public WithEvents YI_sheetR3 As System.Windows.Forms.RadioButton
    Public WithEvents YI_TextBox1 As System.Windows.Forms.TextBox
    Public WithEvents YI_RangeR1 As System.Windows.Forms.RadioButton
    Public WithEvents YI_TextBox2 As System.Windows.Forms.TextBox
    Public WithEvents YI_RangeR2 As System.Windows.Forms.RadioButton
    Friend WithEvents YI_Button3 As System.Windows.Forms.Button
    Friend WithEvents YI_ProgressBar1 As System.Windows.Forms.ProgressBar
    Public WithEvents YI_TS2 As System.Windows.Forms.Label
    Friend WithEvents YI_RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents YI_RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Public WithEvents DUO_TS2 As System.Windows.Forms.Label

End Class
End Namespace
