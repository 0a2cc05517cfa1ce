' Converts a Roman-numeral string to an Integer, returned boxed as Object. It trims the input,
' deletes four fixed substrings read from string tables, and upper-cases the result. An input
' found inside one table string is replaced as a whole through Switch. The letters are then summed
' left to right, and a letter worth less than its right neighbour is subtracted. The
' letter-to-value table is rebuilt on every call.
Namespace App.RomanNumerals
Partial Module DigitChecker

    ''' <summary>
    ''' 罗马数字解析函数
    ''' 先清理并统一字符，再按罗马数字规则累加求值
    ''' </summary>
    ''' <param name="text">罗马数字字符串</param>
    ''' <returns>解析结果（整数）</returns>
    Public Function ParseRoman(ByVal text As String) As Object
        ' 去除首尾空白及无关字符
        text = Trim(text)
        text = Replace(text, ResourceProvider.MessageTable.GetString(52428), "")
        text = Replace(text, CStr(GetString(7862)), "")
        text = Replace(text, ResourceProvider.MessageTable.GetString(52434), "")
        text = Replace(text, CStr(GetString(7412)), "")

        ' 初始化变量
        Dim romanValues As New Dictionary(Of String, Integer)
        Dim currentChar As String = ""
        Dim currentValue As Integer = 0
        Dim total As Integer = 0
        Dim lastIndex As Integer
        Dim i As Integer

        ' The dictionary uses its default case-sensitive comparer, so this must run before both
        ' the Switch match and the value lookups.
        text = UCase(text)

        ' 将特殊罗马数字字符统一为普通字母
        If InStr(ResourceProvider.MessageTable.GetString(64214), text) > 0 Then
            ' Switch returns the value paired with the first true condition, comparing the whole
            ' string. If no condition matches, it returns Nothing and CStr turns that into an
            ' empty string, which makes the result 0.
            text = CStr(Switch(
                text = CStr(GetString(64242)), ResourceProvider.MessageTable.GetString(64248),
                text = ResourceProvider.MessageTable.GetString(64254), GetString(64260),
                text = ResourceProvider.MessageTable.GetString(64268), ResourceProvider.MessageTable.GetString(64274),
                text = ResourceProvider.MessageTable.GetString(64284), GetString(64290),
                text = ResourceProvider.MessageTable.GetString(64298), GetString(64304),
                text = ResourceProvider.MessageTable.GetString(64310), ResourceProvider.MessageTable.GetString(64316),
                text = ResourceProvider.MessageTable.GetString(64324), GetString(64330),
                text = CStr(GetString(64340)), GetString(64346),
                text = ResourceProvider.MessageTable.GetString(64358), ResourceProvider.MessageTable.GetString(64364),
                text = ResourceProvider.MessageTable.GetString(64372), GetString(56672),
                text = ResourceProvider.MessageTable.GetString(64378), GetString(64384),
                text = CStr(GetString(64392)), ResourceProvider.MessageTable.GetString(64398)))
        End If

        ' 定义罗马数字到数值的映射
        romanValues(ResourceProvider.MessageTable.GetString(64248)) = 1
        romanValues(ResourceProvider.MessageTable.GetString(64304)) = 5
        romanValues(CStr(GetString(56672))) = 10
        romanValues(CStr(GetString(38342))) = 50
        romanValues(ResourceProvider.MessageTable.GetString(22224)) = 100
        romanValues(CStr(GetString(22238))) = 500
        romanValues(CStr(GetString(38402))) = 1000

        ' 遍历字符串：小值在大值之前则减，否则加
        lastIndex = Len(text) - 1
        ' The loop stops one short of the end so Mid(text, i + 1, 1) always has a neighbour. For
        ' values 10, 1, 5 it adds 10 (10 >= 1), then subtracts 1 (1 < 5).
        For i = 1 To lastIndex
            currentChar = Mid(text, i, 1)
            ' The Dictionary indexer throws KeyNotFoundException for any character missing from
            ' the table.
            currentValue = romanValues(currentChar)
            If currentValue >= romanValues(Mid(text, i + 1, 1)) Then
                total = total + currentValue
            Else
                total = total - currentValue
            End If
        Next

        ' 加上最后一个字符的值
        If Len(text) > 0 Then total = total + romanValues(Mid(text, Len(text), 1))

        ' The last character is always added, giving 10 - 1 + 5 = 14 in the example above.
        Return total
    End Function

End Module
End Namespace
