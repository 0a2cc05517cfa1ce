Imports System.Text.RegularExpressions

Namespace Validation
Partial Module ExcelHelper

    ''' <summary>
    ''' Checks a against a letter-and-number reference shape. It returns True only when the letter
    ''' part gives a column number from 1 to e and the trailing number is from 1 to b. Short text,
    ''' any failed check or any exception gives False.
    ''' </summary>
    Public Function MatchPattern(ByVal a As String, ByVal b As Integer, ByVal e As Integer) As Boolean

        Dim isMatch As Boolean = False
        ' Every character must appear in this resource set before any other test is applied to it.
        Dim allowedChars As String = ResourceStrings.StringTable.GetString(64886)
        Dim ch As String
        Dim prevChar As String
        Dim digitStart As Integer
        Dim textLength As Integer
        Dim position As Integer
        Dim columnNumber As Integer
        Dim rowNumber As Integer
        Dim digitsFound As Boolean

        Try
            ' A single character cannot hold both a leading letter and a trailing digit.
            If Len(a) < 2 Then Return isMatch

            ch = ""
            prevChar = ""

            '首字符必须是字母或标记符
            ch = Mid(a, 1, 1)
            ' Codes 65 to 90 are A to Z only, so lowercase text such as "a1" is rejected here.
            If Asc(ch) < 65 OrElse Asc(ch) > 90 Then
                If ch <> ResourceStrings.StringTable.GetString(50872) Then Return isMatch
            End If

            '末字符必须是数字
            ch = Mid(a, Len(a), 1)
            If Asc(ch) < 48 OrElse Asc(ch) > 57 Then Return isMatch

            digitsFound = False
            digitStart = 0
            textLength = Len(a)

            For position = 1 To textLength
                ch = Mid(a, position, 1)

                If Not TextTester.HasFormat(allowedChars, ch, TextTester.Contains) Then Return isMatch

                ' A leading marker is skipped so that the previous-character read below never asks
                ' Mid for position 0.
                If position = 1 AndAlso Mid(a, 1, 1) = DirectCast(GetText(50872), String) Then
                    Continue For
                End If

                ' A letter after any digit ends the match, so all letters must come before the
                ' digits.
                If Asc(ch) >= 65 AndAlso Asc(ch) <= 90 Then
                    If digitsFound Then Return isMatch
                ElseIf ch = ResourceStrings.StringTable.GetString(50872) Then
                    If digitsFound Then Return isMatch
                    ' A marker inside the text must directly follow an uppercase letter.
                    prevChar = Mid(a, position - 1, 1)
                    If Asc(prevChar) < 65 OrElse Asc(prevChar) > 90 Then Return isMatch
                    ' If the next character is in the second resource set, digitsFound is set, so
                    ' any later letter or marker is rejected.
                    If TextTester.HasFormat(ResourceStrings.StringTable.GetString(64964), Mid(a, position + 1, 1), TextTester.Contains) Then
                        digitsFound = True
                    End If
                Else
                    If Asc(ch) < 48 OrElse Asc(ch) > 57 Then Return isMatch
                    ' digitStart keeps the position of the first digit only.
                    If digitStart = 0 Then digitStart = position
                    If Not digitsFound Then digitsFound = True
                End If
            Next

            If digitStart <= 0 Then
                isMatch = True
                Return isMatch
            End If

            ' The text before the first digit is the column part. For "AB12", digitStart is 3,
            ' which gives "AB".
            ch = Mid(a, 1, digitStart - 1)
            ' When the prefix passes the IsLike test against the marker, its last character is
            ' dropped before conversion.
            If TextTester.HasFormat(ch, ResourceStrings.StringTable.GetString(50872), TextTester.IsLike) Then
                ch = Left(ch, Len(ch) - 1)
            End If

            columnNumber = ColumnToNumber(ch)
            If columnNumber <= 0 Then Return isMatch
            If columnNumber > e Then Return isMatch

            ' Right takes the text from the first digit to the end. For "AB12" that is Right(a,
            ' 4-3+1), which is "12".
            rowNumber = NumberConverter.Invoke(Right(a, Len(a) - digitStart + 1), NumberConverter.NumberValue)
            If rowNumber <= 0 Then Return isMatch
            ' The row bound is inclusive. A row greater than b leaves isMatch False.
            If rowNumber <= b Then isMatch = True

        Catch ex As Exception
        End Try

        Return isMatch
    End Function

    ''' <summary>
    ''' If the token is absent, a is returned as it is. Otherwise each regex match is replaced with
    ''' the text EvaluatePlaceholder builds for it. On error the result is "" and not a.
    ''' </summary>
    Public Function ExpandPlaceholders(ByVal a As String) As String

        Dim result As String = ""

        Try
            If InStr(a, ResourceStrings.StringTable.GetString(65088)) <= 0 Then Return a

            result = Regex.Replace(a, ResourceStrings.StringTable.GetString(65096), AddressOf EvaluatePlaceholder)

        Catch ex As Exception
            ReportError()
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Keeps only those characters of a whose code matches an entry in the resource range list.
    ''' Kept characters stay in their original order.
    ''' </summary>
    Public Function ExpandRangeList(ByVal a As String) As String

        Dim result As String = ""
        Dim ranges As String
        Dim text As String
        Dim index As Integer
        Dim ch As String
        Dim found As Boolean
        Dim code As UInteger
        Dim items() As String
        Dim itemIndex As Integer
        Dim item As String
        Dim lowText As String
        Dim highText As String
        Dim low As UInteger
        Dim high As UInteger

        ' Nothing returns "" before any work, so the loop can read Length safely.
        If a Is Nothing Then Return ""

        Try
            ranges = ResourceStrings.StringTable.GetString(65138)
            text = a
            index = 0

            Do While index < text.Length
                ch = CStr(text.Chars(index))
                found = False
                code = CUInt(NumberConverter.Invoke(ch, NumberConverter.CharCode))

                ' The list is split again for every character. Each item is either a "low-high"
                ' pair or a single value, and each number gets the same resource prefix before it
                ' is parsed.
                items = ranges.Split(","c)
                For itemIndex = 0 To items.Length - 1
                    item = items(itemIndex)

                    If InStr(item, ResourceStrings.StringTable.GetString(24518)) > 0 Then
                        lowText = DirectCast(GetText(66360), String) & item.Split("-"c)(0)
                        highText = ResourceStrings.StringTable.GetString(66360) & item.Split("-"c)(1)
                        low = NumberParser.Invoke(lowText, NumberParser.NumberValue)
                        high = NumberParser.Invoke(highText, NumberParser.NumberValue)
                        ' Both range ends are inclusive.
                        If code >= low AndAlso code <= high Then
                            found = True
                            Exit For
                        End If
                    ElseIf code = NumberConverter.Invoke(DirectCast(GetText(66360), String) & item, NumberConverter.NumberValue) Then
                        found = True
                        Exit For
                    End If
                Next

                ' A character that matches no item is dropped.
                If found Then result = result & ch

                index = index + 1
            Loop

        Catch ex As Exception
            ReportError()
        End Try

        Return result
    End Function


    ''' <summary>
    ''' Trims b, applies two literal replacements to it, then uses the result as a regex pattern.
    ''' Every match of that pattern in a is replaced with e. Any exception gives "".
    ''' </summary>
    Public Function ReplaceTokens(ByVal a As String, ByVal b As String, ByVal e As String) As String

        Dim p As String

        ReplaceTokens = ""

        Try
            p = TextFunctions.GetMessageText(b, TextFunctions.Trimmed)

            ' The inner replacement runs first, so the outer one also sees any text the inner one
            ' produced.
            p = StringReplacer.Invoke(StringReplacer.Invoke(p, DirectCast(GetText(66368), String), ResourceStrings.StringTable.GetString(66376), StringReplacer.Replace), DirectCast(GetText(66386), String), DirectCast(GetText(16858), String), StringReplacer.Replace)
            ReplaceTokens = StringReplacer.Invoke(a, p, e, StringReplacer.RegexReplace)

        Catch ex As Exception
        End Try
    End Function


    ''' <summary>
    ''' Returns True by default. The prompt appears only when the EmptyTextTest check on a reports
    ''' True.
    ''' </summary>
    Public Function ConfirmAndRun(ByVal a As String) As Boolean

        ConfirmAndRun = True

        Try
            If EmptyTextTest.Invoke(a, EmptyTextTest.IsNullOrEmpty) Then

                ' Any answer other than Yes returns False without logging.
                If MsgBox(ResourceStrings.StringTable.GetString(64986) & a & ResourceStrings.StringTable.GetString(65000), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, ResourceStrings.StringTable.GetString(380)) <> MsgBoxResult.Yes Then
                    ConfirmAndRun = False
                Else
                    Try
                        ' If writing a through DebugLogger fails, an information box is shown and
                        ' the result becomes False.
                        DebugLogger.Invoke(a, DebugLogger.WriteLine)

                    Catch ex As Exception

                        MsgBox(ResourceStrings.StringTable.GetString(65018) & a & ResourceStrings.StringTable.GetString(65038), MsgBoxStyle.Information, GetText(380))
                        ConfirmAndRun = False
                    End Try
                End If

            End If

        Catch ex As Exception
            ' An outer exception is reported, and the result stays True.
            ReportError()
        End Try

    End Function

End Module
End Namespace
