Namespace EXCEL必备工具箱
''' <summary>
''' Orders file names as the file explorer lists them: case is ignored and runs of digits compare
''' by their value, so "2.xlsx" comes before "10.xlsx".
''' </summary>
Public Class Comparer按资源管理器文件名称排序
    Implements IComparer(Of String)

    Public Function Compare(x As String, y As String) As Integer Implements IComparer(Of String).Compare
        Dim i As Integer = 0, j As Integer = 0
        If x Is Nothing OrElse y Is Nothing Then Return String.Compare(x, y, StringComparison.OrdinalIgnoreCase)
        Do While i < x.Length AndAlso j < y.Length
            If Char.IsDigit(x(i)) AndAlso Char.IsDigit(y(j)) Then
                Dim si As Integer = i, sj As Integer = j
                Do While i < x.Length AndAlso Char.IsDigit(x(i)) : i += 1 : Loop
                Do While j < y.Length AndAlso Char.IsDigit(y(j)) : j += 1 : Loop
                Dim a As String = x.Substring(si, i - si).TrimStart("0"c), b As String = y.Substring(sj, j - sj).TrimStart("0"c)
                ' The longer number is the larger one; equal lengths compare digit by digit.
                If a.Length <> b.Length Then Return a.Length.CompareTo(b.Length)
                Dim c As Integer = String.CompareOrdinal(a, b)
                If c <> 0 Then Return c
            Else
                Dim c As Integer = String.Compare(x(i).ToString(), y(j).ToString(), StringComparison.CurrentCultureIgnoreCase)
                If c <> 0 Then Return c
                i += 1 : j += 1
            End If
        Loop
        Return (x.Length - i).CompareTo(y.Length - j)
    End Function
End Class
End Namespace
