' Turns a text into a number by looking up each character's integer weight and adding or
' subtracting it. The text is first trimmed, stripped of four resource strings and upper-cased. If
' the whole text is found inside one literal, it is replaced by a mapped string. The result is a
' positional sum: a weight is subtracted when the weight after it is larger.
Namespace ExcelTools
Partial Friend Module ExcelHelpers
    Public Function CountWords(ByVal text As String)
        text = Trim(text)
        text = Replace(text, CStr(GetStringResource(24114)), "")
        text = Replace(text, CStr(GetStringResource(24120)), "")
        text = Replace(text, CStr(GetStringResource(24126)), "")
        text = Replace(text, CStr(GetStringResource(9064)), "")
        Dim values As Dictionary(Of String, Integer)
        values = New Dictionary(Of String, Integer)
        Dim ch As String = ""
        Dim current As Integer = 0
        Dim total As Integer = 0
        text = UCase(text)
        ' InStr is given the literal first, so this tests whether the whole text occurs inside
        ' that literal. When it does and no Switch case matches, Switch returns Nothing, CStr
        ' gives an empty string, and the result is 0.
        If InStr(StringResources.LiteralTable.GetLiteral(35896), text, CompareMethod.Binary) > 0 Then
            text = CStr(Switch(text = CStr(GetStringResource(35924)), StringResources.LiteralTable.GetLiteral(35930), _
                               text = CStr(GetStringResource(35936)), StringResources.LiteralTable.GetLiteral(35942), _
                               text = StringResources.LiteralTable.GetLiteral(35950), GetStringResource(35956), _
                               text = StringResources.LiteralTable.GetLiteral(35966), GetStringResource(35972), _
                               text = StringResources.LiteralTable.GetLiteral(35980), StringResources.LiteralTable.GetLiteral(35986), _
                               text = CStr(GetStringResource(35992)), StringResources.LiteralTable.GetLiteral(35998), _
                               text = CStr(GetStringResource(36006)), StringResources.LiteralTable.GetLiteral(36012), _
                               text = StringResources.LiteralTable.GetLiteral(36022), GetStringResource(36028), _
                               text = CStr(GetStringResource(36040)), GetStringResource(36046), _
                               text = StringResources.LiteralTable.GetLiteral(36054), GetStringResource(28354), _
                               text = StringResources.LiteralTable.GetLiteral(36060), GetStringResource(36066), _
                               text = StringResources.LiteralTable.GetLiteral(36074), GetStringResource(36080)))
        End If
        ' These seven keys are the only characters the loop can look up. Any other character left
        ' in the text throws KeyNotFoundException.
        values(CStr(GetStringResource(35930))) = 1
        values(StringResources.LiteralTable.GetLiteral(35986)) = 5
        values(CStr(GetStringResource(28354))) = 10
        values(StringResources.LiteralTable.GetLiteral(9070)) = 50
        values(CStr(GetStringResource(28294))) = 100
        values(CStr(GetStringResource(22480))) = 500
        values(StringResources.LiteralTable.GetLiteral(9090)) = 1000
        ' The loop stops one short of the end so that Mid(text, i + 1, 1) always has a next
        ' character to compare. For weights 10, 1, 5: 10 is not below 1, so add 10; 1 is below 5,
        ' so subtract 1; the last 5 is added after the loop, giving 14.
        For i As Integer = 1 To Len(text) - 1
            ch = Mid(text, i, 1)
            current = values(ch)
            If current < values(Mid(text, i + 1, 1)) Then
                total = total - current
            Else
                total = total + current
            End If
        Next
        ' The final character has no successor, so it is always added. The guard keeps an empty
        ' text at 0.
        If Len(text) > 0 Then total = total + values(Mid(text, Len(text), 1))
        Return total
    End Function
End Module
End Namespace
