Namespace EXCEL必备工具箱
    ' The screenshot window that TextExtractForm opens with the captured bitmap as its background.
    Public Class 截图窗体
        Inherits Form
    End Class
End Namespace
