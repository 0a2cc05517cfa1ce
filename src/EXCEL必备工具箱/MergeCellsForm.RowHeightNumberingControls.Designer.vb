Namespace EXCEL必备工具箱
Partial Class MergeCellsForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 带合并单元格自动调整行高 As System.Windows.Forms.TabPage
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents HG_WrapText As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents KY_R2 As System.Windows.Forms.RadioButton
    Friend WithEvents KY_R1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents HG_HBfirst As System.Windows.Forms.CheckBox
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents TJ_XGSL As System.Windows.Forms.Button
    Friend WithEvents TJ_TCKZ As System.Windows.Forms.CheckBox
    Friend WithEvents CG_chk_FBHBNR As System.Windows.Forms.CheckBox
    Friend WithEvents 合并单元格序号 As System.Windows.Forms.TabPage
    Friend WithEvents XH_SL As System.Windows.Forms.LinkLabel
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents XH_N1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents TC_HLFWB As System.Windows.Forms.CheckBox
    Friend WithEvents TC_R4 As System.Windows.Forms.RadioButton
    Friend WithEvents TC_R3 As System.Windows.Forms.RadioButton
    Friend WithEvents TC_R2 As System.Windows.Forms.RadioButton
    Friend WithEvents TC_R1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TC_YY As System.Windows.Forms.LinkLabel
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents TC_HF As System.Windows.Forms.LinkLabel
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
End Class
End Namespace
