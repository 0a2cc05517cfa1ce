Namespace EXCEL必备工具箱
Partial Class PLDY
    Inherits System.Windows.Forms.Form

    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Command3 As System.Windows.Forms.Button
    Public WithEvents Option1 As System.Windows.Forms.RadioButton
    Public WithEvents Option2 As System.Windows.Forms.RadioButton
End Class
End Namespace
