Namespace EXCEL必备工具箱
    ' Obfuscator proxy that forms call by its bare name: SetDisplayGridlines(window, v) stands for
    ' window.DisplayGridlines = v.
    Friend Module DisplayGridlinesSetter
        Friend Sub SetDisplayGridlines(ByVal a As Object, ByVal b As Boolean)
            CType(a, Microsoft.Office.Interop.Excel.Window).DisplayGridlines = b
        End Sub
    End Module
End Namespace
