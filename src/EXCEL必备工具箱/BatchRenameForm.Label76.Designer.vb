Namespace EXCEL必备工具箱
Partial Class BatchRenameForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label76 As Label
End Class
End Namespace
