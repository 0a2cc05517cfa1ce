Namespace EXCEL必备工具箱
Partial Class RandomGroupingForm
    Inherits System.Windows.Forms.Form

    Friend Shared Instance As RandomGroupingForm
End Class
End Namespace
