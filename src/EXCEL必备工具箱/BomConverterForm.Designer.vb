Namespace EXCEL必备工具箱
Partial Class BomConverterForm
    Inherits System.Windows.Forms.Form

#Region "Windows 窗体设计器生成的代码"

    Friend WithEvents Button3 As Button
    Friend WithEvents Button4 As Button
    Friend WithEvents Button5 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Label1 As Label
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents CheckBox2 As CheckBox
#End Region
End Class
End Namespace
