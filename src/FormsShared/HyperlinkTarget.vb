Namespace EXCEL必备工具箱
    ' The window MergeCellsForm opens for a link, handing it the link's argument. It
    ' holds only the members its caller uses.
    Public Class HyperlinkTarget
        Inherits Form

        Public LinkArg As Object
    End Class
End Namespace
