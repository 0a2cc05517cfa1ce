' Converts a short string of Chinese numeral characters to an integer by stripping breaks and
' invisible spaces, then matching its length and where 十 sits against fixed patterns.
Namespace App.RomanNumerals
Partial Module DigitChecker

    ''' <summary>
    ''' Returns an Object holding an Integer, and any text matching no pattern, including empty text
    ''' or more than three characters, yields 0.
    ''' </summary>
    Public Function ValidateDigits(ByVal a$)
        Dim b%, c$, ux%

        a = Replace(a, vbLf, "")
        a = Replace(a, vbCr, "")
        ' ChrW(8203) is a zero-width space and ChrW(160) a no-break space. Trim runs afterwards, so a
        ' space left beside a removed break is dropped before the length checks below.
        a = Replace(a, ChrW(8203), "")
        a = Replace(a, ChrW(160), "")
        a = Trim(a)

        b = 0
        ux = 0
        c = ""

        '开始判断，数值
        If Len(a) = 1 Then
            ' Each character maps to one more than its usual value, so 零 gives 1 and 八 gives 9; 九
            ' is not listed, and when nothing matches Switch returns Nothing, which is stored as
            ' 0.
            b = Switch(a = "零", 1, a = "一", 2, a = "二", 3, a = "三", 4, a = "四", 5, a = "五", 6, a = "六", 7, a = "七", 8, a = "八", 9, a = "十", 10)
        End If

        If Len(a) = 2 Then
            ' With a leading 十 the value is the second character's value plus 10, so 十一 gives 2 +
            ' 10 = 12.
            If Mid(a, 1, 1) = "十" Then
                c = Mid(a, 2, 1)
                b = Switch(c = "零", 1, c = "一", 2, c = "二", 3, c = "三", 4, c = "四", 5, c = "五", 6, c = "六", 7, c = "七", 8, c = "八", 9)
                b = b + 10
            End If
        End If

        If Len(a) = 2 Then
            ' With a trailing 十 the value is the first character's value times 10, so 二十 gives 3 ×
            ' 10 = 30.
            If Mid(a, 2, 1) = "十" Then
                c = Mid(a, 1, 1)
                b = Switch(c = "零", 1, c = "一", 2, c = "二", 3, c = "三", 4, c = "四", 5, c = "五", 6, c = "六", 7, c = "七", 8, c = "八", 9)
                b = b * 10
            End If
        End If

        ' Two digits with no 十 are read as tens then units, so 一二 gives 2 × 10 + 3 = 23.
        If Len(a) = 2 Then
            If InStr("零一二三四五六七八", Mid(a, 1, 1), CompareMethod.Binary) > 0 Then
                If InStr("零一二三四五六七八", Mid(a, 2, 1), CompareMethod.Binary) > 0 Then
                    c = Mid(a, 1, 1)
                    b = Switch(c = "零", 1, c = "一", 2, c = "二", 3, c = "三", 4, c = "四", 5, c = "五", 6, c = "六", 7, c = "七", 8, c = "八", 9)
                    b = b * 10
                    c = Mid(a, 2, 1)
                    ux = Switch(c = "零", 1, c = "一", 2, c = "二", 3, c = "三", 4, c = "四", 5, c = "五", 6, c = "六", 7, c = "七", 8, c = "八", 9)
                    b = b + ux
                End If
            End If
        End If

        If Len(a) = 3 Then
            ' With 十 in the middle, the tens come from the first character and the units from the
            ' third, so 二十三 gives 3 × 10 + 4 = 34.
            If InStr(a, "十", CompareMethod.Binary) = 2 Then
                c = Mid(a, 1, 1)
                b = Switch(c = "零", 1, c = "一", 2, c = "二", 3, c = "三", 4, c = "四", 5, c = "五", 6, c = "六", 7, c = "七", 8, c = "八", 9)
                b = b * 10
                c = Mid(a, 3, 1)
                ux = Switch(c = "零", 1, c = "一", 2, c = "二", 3, c = "三", 4, c = "四", 5, c = "五", 6, c = "六", 7, c = "七", 8, c = "八", 9)
                b = b + ux
            End If
        End If

        ValidateDigits = b
    End Function

End Module
End Namespace
