Namespace EXCEL必备工具箱
Partial Public Class RandomGroupingForm
    Inherits System.Windows.Forms.Form

    Private Function HasMatchingEntry(ByRef 数字 As Dictionary(Of Integer, Integer), ByRef 文本 As Dictionary(Of Integer, String), 结束目标长度 As Integer, 目标值 As Integer, 目标 As Object) As Boolean
        '目标文本在目标值下存在，且并非在1到结束目标长度的每个数字值下都存在时返回True
        Dim 严格模式结果 As Boolean = False
        Try
            If 目标 Is Nothing Then Return False
            ' Only the target is trimmed; stored texts must match exactly.
            Dim 目标文本 As String = Trim(CStr(目标))
            If Not 文本.Values.Contains(目标文本) Then Return False

            For Each kvp As KeyValuePair(Of Integer, String) In 文本
                ' A key missing from 数字 throws, and the Catch returns the result found so far.
                If kvp.Value = 目标文本 AndAlso 数字(kvp.Key) = 目标值 Then
                    严格模式结果 = True
                    Exit For
                End If
            Next

            If 严格模式结果 Then
                Dim 文本计数 As Integer = 0  '存储出现过目标文本的数字值个数
                For 倒序长度 As Integer = 1 To 结束目标长度
                    For Each kvp As KeyValuePair(Of Integer, String) In 文本
                        If kvp.Value = 目标文本 AndAlso 数字(kvp.Key) = 倒序长度 Then
                            文本计数 += 1
                            ' Leaving the loop here counts each level at most once, even when the
                            ' text repeats under it.
                            Exit For
                        End If
                    Next
                Next
                ' Text present under every level from 1 to the limit gives False. Example: limit
                ' 3, text found under levels 1, 2 and 3, so the count is 3 and the result is
                ' reset.
                If 文本计数 = 结束目标长度 Then 严格模式结果 = False
            End If
        Catch ex As Exception
        End Try
        Return 严格模式结果
    End Function

    Private Function CountMatchingKeys(ByRef 数字 As Dictionary(Of Integer, Integer), ByRef 文本 As Dictionary(Of Integer, String), 数字值 As Integer, 目标文本 As String) As Integer
        '计算文本等于目标文本且数字值为目标值的键的个数
        Dim 计数 As Integer = 0 '存储出现次数
        Try
            For Each 键 As Integer In 文本.Keys
                If Not (数字(键) = 数字值) Then Continue For '只处理数字的值为目标值的键值，排除不符合要求的数字
                If 文本(键) = 目标文本 Then
                    计数 += 1 '只处理符合要求的文本，使其符合累加要求
                End If
            Next
        Catch ex As Exception
        End Try
        Return 计数
    End Function

    Private Function CountKeysWithValue(ByRef 数字 As Dictionary(Of Integer, Integer), 数字值 As Integer) As Integer
        '计算该键值中数字值为目标值的键的个数
        Try
            For Each 键 As Integer In 数字.Keys
                If Not (数字(键) = 数字值) Then Continue For
                ' The function name acts as the counter and starts at 0.
                CountKeysWithValue += 1
            Next
        Catch ex As Exception
        End Try
    End Function
End Class
End Namespace
