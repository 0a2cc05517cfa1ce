Namespace EXCEL必备工具箱
Partial Class ToolboxForm14
    Inherits System.Windows.Forms.Form

End Class
End Namespace
