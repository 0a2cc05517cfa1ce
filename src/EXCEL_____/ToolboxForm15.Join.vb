Namespace EXCEL必备工具箱
    ' Joins ToolboxForm15's pieces: the check its Load runs before laying out the controls.
    Partial Public Class ToolboxForm15
        ' True when the named item (a file path) exists.
        Private Function IsValidInput(path As Object) As Boolean
            Return IO.File.Exists(CStr(path))
        End Function
    End Class
End Namespace
