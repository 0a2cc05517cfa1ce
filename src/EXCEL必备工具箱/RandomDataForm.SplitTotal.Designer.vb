Namespace EXCEL必备工具箱
Partial Class RandomDataForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label16 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
End Class
End Namespace
