Namespace EXCEL必备工具箱
Partial Class RoundingForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents NumericInput1 As NumericUpDown
    Friend WithEvents OptionRadioOne As RadioButton
    Friend WithEvents RadioWidth2 As RadioButton
    Friend WithEvents NumericInput2 As NumericUpDown
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents SizeOption2 As RadioButton
    Friend WithEvents RadioSpace1 As RadioButton
    Friend WithEvents OptionRadioThree As RadioButton
    Friend WithEvents NumericInput3 As NumericUpDown
    Friend WithEvents SizeOption3 As RadioButton
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents GuideLabel1 As Label
    Friend WithEvents GuideLabel2 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents RadioButton7 As RadioButton
End Class
End Namespace
