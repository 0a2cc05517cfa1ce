' Turns text in a letter-based numeral notation into a whole number by scoring each letter against
' the letter to its right. It first cleans the text, then maps a few whole-text forms to other
' strings, and finally sums the letter values.
Namespace Validation
    Partial Friend Module ExcelHelper
        Public Function ParseRoman(ByVal text As String) As Object
            Dim values As Dictionary(Of String, Integer)
            Dim ch As String
            Dim current As Integer
            Dim total As Integer
            Dim lastIndex As Integer

            ' Trimming and the four Replace calls remove surrounding spaces and four fixed
            ' substrings, so only the letters reach the value lookups.
            text = Trim(text)
            text = Replace(text, ResourceStrings.StringTable.GetString(52428), "")
            text = Replace(text, CStr(DecodeText(7862)), "")
            text = Replace(text, ResourceStrings.StringTable.GetString(52434), "")
            text = Replace(text, CStr(DecodeText(7412)), "")

            values = New Dictionary(Of String, Integer)()
            ch = ""
            current = 0
            total = 0

            ' Uppercasing first makes the match case-insensitive, because both the dictionary keys
            ' and the Switch comparisons are exact.
            text = UCase(text)
            ' When the whole text occurs inside this lookup string, Switch swaps it for its paired
            ' string. If no pair matches, Switch gives Nothing, CStr turns that into empty text,
            ' and the function returns 0.
            If InStr(CStr(DecodeText(64214)), text, CompareMethod.Binary) > 0 Then
                text = CStr(Switch(
                    text = ResourceStrings.StringTable.GetString(64242), ResourceStrings.StringTable.GetString(64248),
                    text = ResourceStrings.StringTable.GetString(64254), DecodeText(64260),
                    text = ResourceStrings.StringTable.GetString(64268), DecodeText(64274),
                    text = CStr(DecodeText(64284)), DecodeText(64290),
                    text = CStr(DecodeText(64298)), ResourceStrings.StringTable.GetString(64304),
                    text = ResourceStrings.StringTable.GetString(64310), ResourceStrings.StringTable.GetString(64316),
                    text = CStr(DecodeText(64324)), ResourceStrings.StringTable.GetString(64330),
                    text = CStr(DecodeText(64340)), ResourceStrings.StringTable.GetString(64346),
                    text = ResourceStrings.StringTable.GetString(64358), DecodeText(64364),
                    text = CStr(DecodeText(64372)), ResourceStrings.StringTable.GetString(56672),
                    text = ResourceStrings.StringTable.GetString(64378), DecodeText(64384),
                    text = ResourceStrings.StringTable.GetString(64392), ResourceStrings.StringTable.GetString(64398)))
            End If

            ' A letter missing from this table makes the lookups below throw KeyNotFoundException.
            values(CStr(DecodeText(64248))) = 1
            values(CStr(DecodeText(64304))) = 5
            values(ResourceStrings.StringTable.GetString(56672)) = 10
            values(ResourceStrings.StringTable.GetString(38342)) = 50
            values(ResourceStrings.StringTable.GetString(22224)) = 100
            values(ResourceStrings.StringTable.GetString(22238)) = 500
            values(CStr(DecodeText(38402))) = 1000

            ' The loop stops one letter short so that each letter has a right-hand neighbour, and
            ' a letter worth less than its neighbour is subtracted. For letters valued 10, 1 and
            ' 5, the loop adds 10 and subtracts 1, and the last letter adds 5, giving 14.
            lastIndex = Len(text) - 1
            For i As Integer = 1 To lastIndex
                ch = Mid(text, i, 1)
                current = values(ch)
                If current >= values(Mid(text, i + 1, 1)) Then
                    total = total + current
                Else
                    total = total - current
                End If
            Next

            ' The last letter is always added. Empty text has no last letter and gives 0.
            If Len(text) > 0 Then total = total + values(Mid(text, Len(text), 1))
            ' The Integer total is returned boxed as Object.
            Return total
        End Function
    End Module
End Namespace
