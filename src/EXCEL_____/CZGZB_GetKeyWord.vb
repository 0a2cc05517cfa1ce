Namespace EXCEL必备工具箱
    ' Keyword dialog that ToolboxForm4 (RunKeywordSearch) opens; no piece of it survived, so it holds
    ' only what its caller uses.
    Public Class CZGZB_GetKeyWord
        Inherits Form

        Private _owner As ToolboxForm4

        Public Sub Instance(owner As ToolboxForm4)
            _owner = owner
        End Sub
    End Class
End Namespace
