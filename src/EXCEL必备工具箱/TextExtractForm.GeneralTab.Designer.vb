Namespace EXCEL必备工具箱
Partial Class TextExtractForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents Tab常规 As TabPage
    Friend WithEvents Tab定界符 As TabPage
    Public WithEvents Frame1 As GroupBox
    Friend WithEvents Option5TextBox1 As TextBox
    Friend WithEvents Option4NumericUpDown2 As NumericUpDown
    Friend WithEvents Label14 As Label
    Friend WithEvents Option8TextBox1 As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents Option8RadioButton As RadioButton
    Friend WithEvents Option7TextBox2 As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents Option7TextBox1 As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents Option7RadioButton As RadioButton
    Friend WithEvents Label10 As Label
    Friend WithEvents Option6NumericUpDown1 As NumericUpDown
    Friend WithEvents Option6TextBox1 As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents Option6RadioButton As RadioButton
    Friend WithEvents Label9 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Option5NumericUpDown1 As NumericUpDown
    Friend WithEvents Option5RadioButton As RadioButton
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Option4NumericUpDown1 As NumericUpDown
    Friend WithEvents ModeRadio As RadioButton
    Friend WithEvents Label2 As Label
End Class
End Namespace
