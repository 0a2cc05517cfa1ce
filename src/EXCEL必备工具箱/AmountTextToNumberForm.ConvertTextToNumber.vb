Namespace EXCEL必备工具箱
    ' The name the amount parser uses for the unit-number reader of this form.
    Partial Public Class AmountTextToNumberForm

        ' The integer part's text (digits and unit characters) read as a number.
        Private Function ConvertTextToNumber(ByVal a As String) As String
            Return ParseUnitNumber(a)
        End Function

    End Class
End Namespace
