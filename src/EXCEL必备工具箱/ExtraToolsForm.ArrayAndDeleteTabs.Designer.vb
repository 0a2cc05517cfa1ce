Namespace EXCEL必备工具箱
Partial Class ExtraToolsForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button1 As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Group1Radio1 As RadioButton
    Friend WithEvents Group1Radio2 As RadioButton
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Group2Radio1 As RadioButton
    Friend WithEvents Group2Radio2 As RadioButton
    Friend WithEvents Group1Radio3 As RadioButton
    Friend WithEvents Label2 As Label
    Friend WithEvents Button2 As Button
    Friend WithEvents cIsIncludeBlankRow As CheckBox
    Friend WithEvents SourceTextBox As TextBox
    Friend WithEvents Button4 As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents TargetTextBox As TextBox
    Friend WithEvents Button3 As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents Button5 As Button
    Friend WithEvents Button6 As Button
    Friend WithEvents Button7 As Button
End Class
End Namespace
