Namespace EXCEL必备工具箱
Partial Class PLDY
    Inherits System.Windows.Forms.Form

    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Option3 As System.Windows.Forms.RadioButton
    Public WithEvents Text2 As System.Windows.Forms.TextBox
    Public WithEvents Option4 As System.Windows.Forms.RadioButton
    Public WithEvents TextBox1 As System.Windows.Forms.TextBox

End Class
End Namespace
