Namespace EXCEL必备工具箱
    ' The window MergeCellsForm opens for a link, handing it the link's argument. The first commit holds
    ' no such form; written from its caller, with only the members it uses.
    Public Class HyperlinkTarget
        Inherits Form

        Public LinkArg As Object
    End Class
End Namespace
