Namespace EXCEL必备工具箱
    ' Keyword dialog that CzDialog (RunKeywordSearch) opens; no piece of it survived, so it holds
    ' only what its caller uses.
    Public Class CZGZB_GetKeyWord
        Inherits Form

        Private _owner As CzDialog

        Public Sub Instance(owner As CzDialog)
            _owner = owner
        End Sub
    End Class
End Namespace
