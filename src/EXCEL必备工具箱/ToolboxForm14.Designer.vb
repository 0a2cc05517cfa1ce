Namespace EXCEL必备工具箱
Partial Class ToolboxForm14
    Inherits System.Windows.Forms.Form

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents OptionRadio4 As System.Windows.Forms.RadioButton
    Friend WithEvents OptionRadio3 As System.Windows.Forms.RadioButton
    Friend WithEvents OptionRadio2 As System.Windows.Forms.RadioButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents OptionRadio1 As System.Windows.Forms.RadioButton
    Public WithEvents StatusLabel As System.Windows.Forms.Label
    Public WithEvents Command7 As System.Windows.Forms.Button
    Friend WithEvents OptionRadio5 As System.Windows.Forms.RadioButton
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents R6 As System.Windows.Forms.RadioButton
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents RadioFold As System.Windows.Forms.RadioButton
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Czml As System.Windows.Forms.CheckBox
End Class
End Namespace
