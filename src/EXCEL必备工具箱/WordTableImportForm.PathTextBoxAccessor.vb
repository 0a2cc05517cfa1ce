Namespace EXCEL必备工具箱
    ' The text box whose text the path handler stores (the one Load fills
    ' from the same setting).
    Partial Public Class WordTableImportForm
        Private Function GetTFN(ByVal F As WordTableImportForm) As TextBox
            Return F.PathTextBox
        End Function
    End Class
End Namespace
