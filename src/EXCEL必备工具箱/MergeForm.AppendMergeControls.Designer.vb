Namespace EXCEL必备工具箱
Partial Class MergeForm
    Inherits System.Windows.Forms.Form

    Public WithEvents PH_AllStyle As System.Windows.Forms.CheckBox
    Friend WithEvents PH_Check4 As System.Windows.Forms.CheckBox
    Public WithEvents PH_CheckBox3 As System.Windows.Forms.CheckBox
    Public WithEvents 执行追加合并 As System.Windows.Forms.Button
    Public WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents PH_FW2 As System.Windows.Forms.RadioButton
    Friend WithEvents PH_FW1 As System.Windows.Forms.RadioButton
    Friend WithEvents PH_FW2combo As System.Windows.Forms.ComboBox
    Friend WithEvents Fw2StatusLabel As System.Windows.Forms.Label
    Friend WithEvents PH_N2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents PH_N1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents PH_BCSZ As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Option4 As System.Windows.Forms.RadioButton
    Public WithEvents Button1 As System.Windows.Forms.Button
    Public WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents PH_Check5 As System.Windows.Forms.CheckBox
    Public WithEvents PH_Noformat As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents CzmlCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CwjjCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
End Namespace
