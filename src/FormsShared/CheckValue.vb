Namespace EXCEL必备工具箱
    ' The cell value test under the name some forms give it: True for an Excel error value (the check that
    ' the same loops elsewhere make with Validation.ExcelHelper.IsNullValue / IsErrorValue).
    Friend Module CheckValueHelper
        Friend Function CheckValue(ByVal value As Object) As Boolean
            Return Validation.ExcelHelper.IsErrorValue(value)
        End Function
    End Module
End Namespace
