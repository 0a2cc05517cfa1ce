Namespace EXCEL必备工具箱
Partial Class DuplicateValuesForm
    Inherits System.Windows.Forms.Form

    Public WithEvents ZY_GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents HighlightCheck As System.Windows.Forms.CheckBox
    Public WithEvents CfzActionButton As System.Windows.Forms.Button
    Public WithEvents CfzHintLabel As System.Windows.Forms.Label
    Friend WithEvents ZY_GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ZY_GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents WyzCheckBox As System.Windows.Forms.CheckBox
    Public WithEvents WyzActionButton As System.Windows.Forms.Button
    Public WithEvents WyzHintLabel As System.Windows.Forms.Label
    Friend WithEvents ZY_GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents HighlightToggle As System.Windows.Forms.CheckBox
    Friend WithEvents ZY_GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents NrdCheck As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ZY_NRDcom As System.Windows.Forms.ComboBox
    Public WithEvents ZY_Button1 As System.Windows.Forms.Button
    Friend WithEvents ZY_ProgressBar1 As System.Windows.Forms.ProgressBar
    Public WithEvents ZY_Button3 As System.Windows.Forms.Button
    Public WithEvents ZY_Button2 As System.Windows.Forms.Button
    Public WithEvents ZY_Button4 As System.Windows.Forms.Button
    Friend WithEvents DcWyzCheck As System.Windows.Forms.CheckBox
    Friend WithEvents DcCfzCheck As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
End Namespace
