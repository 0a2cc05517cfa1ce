Namespace EXCEL必备工具箱
    ' The regular-expression test window that forms open with `New RegExTest().Show()`. It holds
    ' nothing its callers don't use.
    Public Class RegExTest
        Inherits Form
    End Class
End Namespace
