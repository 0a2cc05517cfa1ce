Namespace EXCEL必备工具箱
Partial Class SplitSheetForm
    Inherits System.Windows.Forms.Form

    Public WithEvents KS_FG As System.Windows.Forms.Button
    Public WithEvents KS_help As System.Windows.Forms.Button
    Friend WithEvents KS_GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents KS_chkADD As System.Windows.Forms.CheckBox
    Friend WithEvents KS_XLS As System.Windows.Forms.RadioButton
    Friend WithEvents KS_XLSX As System.Windows.Forms.RadioButton
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents KS_Exit As System.Windows.Forms.Button
    Public WithEvents KS_GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents KS_nSJQSH As System.Windows.Forms.NumericUpDown
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents Label23 As System.Windows.Forms.Label
    Public WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents KS_JD As System.Windows.Forms.Label
    Friend WithEvents KS_chkDotAddBT As System.Windows.Forms.CheckBox
    Friend WithEvents KS_MHGS As System.Windows.Forms.CheckBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents KS_GS As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents radioZDY As System.Windows.Forms.RadioButton
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents radioMR As System.Windows.Forms.RadioButton
    Friend WithEvents linkMMFS As System.Windows.Forms.LinkLabel
    Friend WithEvents KS_GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents KS_linkMMFS As System.Windows.Forms.LinkLabel
    Friend WithEvents KS_radioZDY As System.Windows.Forms.RadioButton
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents KS_radioMR As System.Windows.Forms.RadioButton
    Friend WithEvents KS_JCYM As System.Windows.Forms.CheckBox
    Public WithEvents KS_chkFGBZ As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents DY_ProgressBar1 As System.Windows.Forms.ProgressBar
    Public WithEvents _executeButton As System.Windows.Forms.Button
    Public WithEvents DY_help As System.Windows.Forms.Button
    Public WithEvents DY_Exit As System.Windows.Forms.Button
End Class
End Namespace
