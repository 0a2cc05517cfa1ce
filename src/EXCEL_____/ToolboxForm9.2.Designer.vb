Namespace EXCEL必备工具箱
Partial Class ToolboxForm9
    Inherits System.Windows.Forms.Form

    Friend Shared Instance As ToolboxForm9
End Class
End Namespace
