Namespace EXCEL必备工具箱
    Partial Public Class ToolboxForm19
        Inherits System.Windows.Forms.Form

    End Class
End Namespace
