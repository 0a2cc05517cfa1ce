Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    ' The join's inputs that 按共同列合并两表 reads and no piece declares (the two
    ' sheets, their key columns, the result sheet and the mode: 1 matched rows, 2 + unmatched first,
    ' 3 + unmatched second, 4 both), and the helper it calls.
    Partial Public Class JoinTwoSheetsForm

        Private firstSheet As Excel.Worksheet
        Private secondSheet As Excel.Worksheet
        Private resultSheet As Excel.Worksheet
        Private firstKeyColumn As Integer
        Private secondKeyColumn As Integer
        Private mergeMode As Integer

        ' Error values in the read block become empty, so their rows key like blank cells.
        Private Shared Sub NormalizeValues(data As Object(,))
            If data Is Nothing Then Exit Sub
            For r As Integer = data.GetLowerBound(0) To data.GetUpperBound(0)
                For c As Integer = data.GetLowerBound(1) To data.GetUpperBound(1)
                    If Validation.ExcelHelper.IsErrorValue(data(r, c)) Then data(r, c) = ""
                Next
            Next
        End Sub
    End Class
End Namespace
