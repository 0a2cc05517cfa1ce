Namespace EXCEL必备工具箱
Partial Class ToolboxForm17
    ' The controls the layout creates, which no piece declares.
    Private components As System.ComponentModel.IContainer
    Friend WithEvents BJDX As System.Windows.Forms.CheckBox
    Friend WithEvents BJFA As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents CRCLJ As System.Windows.Forms.CheckBox
    Friend WithEvents CRH As System.Windows.Forms.CheckBox
    Friend WithEvents CRL As System.Windows.Forms.CheckBox
    Friend WithEvents Check1 As System.Windows.Forms.CheckBox
    Friend WithEvents Command1 As System.Windows.Forms.Button
    Friend WithEvents Command2 As System.Windows.Forms.Button
    Friend WithEvents Command3 As System.Windows.Forms.Button
    Friend WithEvents Czml As System.Windows.Forms.CheckBox
    Friend WithEvents DYG As System.Windows.Forms.CheckBox
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents HGS As System.Windows.Forms.CheckBox
    Friend WithEvents LGS As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Option1 As System.Windows.Forms.RadioButton
    Friend WithEvents Option2 As System.Windows.Forms.RadioButton
    Friend WithEvents PX As System.Windows.Forms.CheckBox
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents RadioFold As System.Windows.Forms.RadioButton
    Friend WithEvents RadioThis As System.Windows.Forms.RadioButton
    Friend WithEvents Radiofiles As System.Windows.Forms.RadioButton
    Friend WithEvents SCH As System.Windows.Forms.CheckBox
    Friend WithEvents SCL As System.Windows.Forms.CheckBox
    Friend WithEvents SJTSB As System.Windows.Forms.CheckBox
    Friend WithEvents Text1 As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ZDSX As System.Windows.Forms.CheckBox

    Private Shared Function GetOption2(ByVal f As ToolboxForm17) As RadioButton
        Return f.Option2
    End Function
End Class
End Namespace
