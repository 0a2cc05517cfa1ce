Namespace EXCEL必备工具箱
Partial Class ToolboxForm41
    Inherits System.Windows.Forms.Form

End Class
End Namespace
