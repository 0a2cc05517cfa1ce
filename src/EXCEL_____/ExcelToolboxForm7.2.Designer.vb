Namespace EXCEL必备工具箱
Partial Class ExcelToolboxForm7
    Inherits System.Windows.Forms.Form

End Class
End Namespace
