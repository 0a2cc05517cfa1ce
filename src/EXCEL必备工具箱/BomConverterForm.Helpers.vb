Namespace EXCEL必备工具箱
    ' The accessors and helpers the other pieces call under names no piece holds,
    ' each standing for the plain member.
    Partial Public Class BomConverterForm

        Private Function GetRadioButton1(ByVal F As BomConverterForm) As RadioButton
            Return F.RadioButton1
        End Function

        Private Function GetRadioButton2(ByVal F As BomConverterForm) As RadioButton
            Return F.RadioButton2
        End Function

        ' The font of the new BOM sheet: Excel's standard font.
        Private Function GetDefaultValue() As String
            Return CStr(CObj(ExcelExport.AddinGlobals.ExcelApp).StandardFont)
        End Function

        Private Function IsEmptyRange(ByVal value As Object) As Boolean
            Return IsNothing(value) OrElse CStr(value) = ""
        End Function

        ' Called from a Catch block: reports the error.
        Private Sub RunStartupTasks()
            ExcelExport.AddinGlobals.ReportError()
        End Sub

    End Class
End Namespace
