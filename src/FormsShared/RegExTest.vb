Namespace EXCEL必备工具箱
    ' The regular-expression test window that forms open with `New RegExTest().Show()`. The first
    ' commit holds no such form; written from its callers, with nothing they don't use.
    Public Class RegExTest
        Inherits Form
    End Class
End Namespace
