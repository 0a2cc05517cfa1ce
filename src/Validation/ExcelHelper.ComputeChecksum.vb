' Parses a short Chinese uppercase numeral (three characters at most after cleanup) into an
' Integer from 0 to 99; each If block handles one string shape, and a shape no block matches
' returns 0.
Namespace Validation
Partial Module ExcelHelper
    Public Function ComputeChecksum(a As String)
        Dim 结果 As Integer, e As Integer
        Dim m As String
        ' Removing 万, 负, + and 元 drops magnitude and sign, so "负叁元" yields 3, not a negative
        ' value.
        a = Trim(a)
        a = Replace(a, "万", "")
        a = Replace(a, "+", "")
        a = Replace(a, "负", "")
        a = Replace(a, "元", "")
        结果 = 0
        e = 0
        m = ""

        ' Switch gives Nothing for an unlisted character, and CInt turns that into 0.
        If Len(a) = 1 Then
            结果 = CInt(Switch(a = "壹", 1, a = "贰", 2, a = "叁", 3, a = "肆", 4, a = "伍", 5, a = "陆", 6, a = "柒", 7, a = "捌", 8, a = "玖", 9, a = "拾", 10))
        End If

        ' Ten-plus form: "拾叁" gives 3 + 10 = 13.
        If Len(a) = 2 AndAlso Mid(a, 1, 1) = "拾" Then
            m = Mid(a, 2, 1)
            结果 = CInt(Switch(m = "壹", 1, m = "贰", 2, m = "叁", 3, m = "肆", 4, m = "伍", 5, m = "陆", 6, m = "柒", 7, m = "捌", 8, m = "玖", 9))
            结果 = 结果 + 10
        End If

        ' Tens form: "叁拾" gives 3 × 10 = 30.
        If Len(a) = 2 AndAlso Mid(a, 2, 1) = "拾" Then
            m = Mid(a, 1, 1)
            结果 = CInt(Switch(m = "壹", 1, m = "贰", 2, m = "叁", 3, m = "肆", 4, m = "伍", 5, m = "陆", 6, m = "柒", 7, m = "捌", 8, m = "玖", 9))
            结果 = 结果 * 10
        End If

        ' Two plain digits, where 零 counts as 0: "贰零" gives 20.
        If Len(a) = 2 AndAlso InStr("零壹贰叁肆伍陆柒捌玖", Mid(a, 1, 1)) > 0 AndAlso InStr("零壹贰叁肆伍陆柒捌玖", Mid(a, 2, 1)) > 0 Then
            m = Mid(a, 1, 1)
            结果 = CInt(Switch(m = "壹", 1, m = "贰", 2, m = "叁", 3, m = "肆", 4, m = "伍", 5, m = "陆", 6, m = "柒", 7, m = "捌", 8, m = "玖", 9))
            结果 = 结果 * 10
            m = Mid(a, 2, 1)
            e = CInt(Switch(m = "壹", 1, m = "贰", 2, m = "叁", 3, m = "肆", 4, m = "伍", 5, m = "陆", 6, m = "柒", 7, m = "捌", 8, m = "玖", 9))
            结果 = 结果 + e
        End If

        ' "叁拾伍" gives 3 × 10 + 5 = 35.
        If Len(a) = 3 AndAlso InStr(a, "拾") = 2 Then
            m = Mid(a, 1, 1)
            结果 = CInt(Switch(m = "壹", 1, m = "贰", 2, m = "叁", 3, m = "肆", 4, m = "伍", 5, m = "陆", 6, m = "柒", 7, m = "捌", 8, m = "玖", 9))
            结果 = 结果 * 10
            m = Mid(a, 3, 1)
            e = CInt(Switch(m = "壹", 1, m = "贰", 2, m = "叁", 3, m = "肆", 4, m = "伍", 5, m = "陆", 6, m = "柒", 7, m = "捌", 8, m = "玖", 9))
            结果 = 结果 + e
        End If

        Return 结果
    End Function
End Module
End Namespace
