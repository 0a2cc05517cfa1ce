Namespace EXCEL必备工具箱
Partial Class ToolboxForm39
    Inherits System.Windows.Forms.Form

    Private Shared _defaultInstance As ToolboxForm39

    Public WithEvents Button4 As Button
End Class
End Namespace
