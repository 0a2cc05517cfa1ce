Namespace EXCEL必备工具箱
Partial Class SheetManagerForm
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents QYDZ As System.Windows.Forms.TextBox
    Friend WithEvents Command4 As System.Windows.Forms.Button
    Friend WithEvents Option2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Command5 As System.Windows.Forms.Button
    Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents Command1 As System.Windows.Forms.Button
    Friend WithEvents Option3 As System.Windows.Forms.RadioButton
    Friend WithEvents bSC As System.Windows.Forms.Button
    Friend WithEvents bSW As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cXY As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents XL As System.Windows.Forms.ComboBox
    Friend WithEvents cSY As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents bMW As System.Windows.Forms.Button
End Class
End Namespace
