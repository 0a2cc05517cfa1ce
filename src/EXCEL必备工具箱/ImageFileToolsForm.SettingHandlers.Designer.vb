Namespace EXCEL必备工具箱
Partial Class ImageFileToolsForm
    Inherits System.Windows.Forms.Form

End Class
End Namespace
