Namespace EXCEL必备工具箱
    ' The window that the dependent drop-down tool opens from its link (`New LinkTargetForm`, Text,
    ' Show). It holds nothing its caller doesn't use.
    Public Class LinkTargetForm
        Inherits Form
    End Class
End Namespace
