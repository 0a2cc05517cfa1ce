Namespace EXCEL必备工具箱
Partial Class DuplicateValuesForm
    Inherits System.Windows.Forms.Form

    Private Shared _defaultInstance As DuplicateValuesForm

    Public WithEvents Button4 As Button
End Class
End Namespace
