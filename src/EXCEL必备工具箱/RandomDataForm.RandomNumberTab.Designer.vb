Namespace EXCEL必备工具箱
Partial Class RandomDataForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents SJS_TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents SJS_Button1 As System.Windows.Forms.Button
    Friend WithEvents OptionCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents SJS_Button2 As System.Windows.Forms.Button
    Friend WithEvents SJS_Button3 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents SJS_NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents SJS_Button4 As System.Windows.Forms.Button
    Public WithEvents SJS_Text1 As System.Windows.Forms.TextBox
    Public WithEvents VScroll1 As System.Windows.Forms.VScrollBar
    Public WithEvents SJS_Text2 As System.Windows.Forms.TextBox
    Public WithEvents VScroll2 As System.Windows.Forms.VScrollBar
    Friend WithEvents EnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents OptionComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents QuickStartButton As System.Windows.Forms.Button
    Friend WithEvents XM_help As System.Windows.Forms.Button
    Friend WithEvents XM_exit As System.Windows.Forms.Button
End Class
End Namespace
