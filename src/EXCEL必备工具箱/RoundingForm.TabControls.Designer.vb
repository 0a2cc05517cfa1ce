Namespace EXCEL必备工具箱
Partial Class RoundingForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents RadioButton6 As RadioButton
    Friend WithEvents ModeFourRadio As RadioButton
    Friend WithEvents Label8 As Label
    Friend WithEvents ModeFiveRadio As RadioButton
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents Label9 As Label
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents ToolbarModeTwoRadio As RadioButton
    Friend WithEvents ToolbarModeOneRadio As RadioButton
    Friend WithEvents TS_HELP As Button
    Friend WithEvents TS_EXIT As Button
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents ResultLabelOne As Label
    Friend WithEvents ResultLabelTwo As Label
    Friend WithEvents TS_text2 As TextBox
    Friend WithEvents TS_text1 As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents QuickRunButton As Button
    Friend WithEvents Label17 As Label
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents ToolbarXxTwoRadio As RadioButton
    Friend WithEvents ToolbarXxOneRadio As RadioButton
    Friend WithEvents GroupBox8 As GroupBox
End Class
End Namespace
