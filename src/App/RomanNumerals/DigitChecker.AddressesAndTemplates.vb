' Helpers for a spreadsheet-style cell-address check, a confirm-then-delete prompt for an existing
' folder, regex-driven unescaping of hex codes, character filtering against a list of code ranges,
' and wrapping a cleaned value between a prefix and a suffix. Every literal they compare against
' or display comes from the message table, read through ResourceProvider.MessageTable.GetString or
' the unqualified GetString. Each function catches its own exceptions. ConfirmAction,
' UnescapeHexCodes and ExpandRanges report them through AppContext.ReportError, while
' IsValidCellAddress and FormatTemplate return their default result without reporting.
Imports System.IO
Imports System.Text.RegularExpressions

Namespace App.RomanNumerals
    Partial Friend Module DigitChecker

        ''' <summary>
        ''' Returns False unless the address is letters, with optional markers, followed by row
        ''' digits, and both the column and the row fall within 1 to their maximum. Any exception,
        ''' such as a row too large for CInt, also ends in False.
        ''' </summary>
        Public Function IsValidCellAddress(address As String, maxRow As Integer, maxColumn As Integer) As Boolean
            Dim isValid As Boolean = False
            Dim allowedChars As String = ResourceProvider.MessageTable.GetString(64886)
            Dim current As String
            Dim previous As String
            Dim digitSeen As Boolean
            Dim digitStart As Integer
            Dim columnNumber As Integer
            Dim rowNumber As Integer
            Dim length As Integer

            Try
                ' Len of Nothing is 0, so a null address is rejected here as well.
                If Len(address) < 2 Then
                    Return isValid
                End If

                current = ""
                previous = ""

                ' The first character must be a capital letter or the absolute marker
                current = Mid(address, 1, 1)
                If Asc(current) < 65 OrElse Asc(current) > 90 Then
                    If current <> CStr(GetString(50872)) Then
                        Return isValid
                    End If
                End If

                ' The last character must be a digit
                current = Mid(address, Len(address), 1)
                If Asc(current) < 48 OrElse Asc(current) > 57 Then
                    Return isValid
                End If

                digitSeen = False
                digitStart = 0
                length = Len(address)

                For position As Integer = 1 To length
                    current = Mid(address, position, 1)
                    If Not allowedChars.Contains(current) Then
                        Return isValid
                    End If

                    ' A leading marker has already passed the first-character check, so it skips
                    ' the ordering rules below.
                    If position = 1 AndAlso Mid(address, 1, 1) = ResourceProvider.MessageTable.GetString(50872) Then
                        Continue For
                    End If

                    If Asc(current) >= 65 AndAlso Asc(current) <= 90 Then
                        ' No letter may follow the row digits
                        If digitSeen Then
                            Return isValid
                        End If
                    ElseIf current = ResourceProvider.MessageTable.GetString(50872) Then
                        If digitSeen Then
                            Return isValid
                        End If
                        ' A marker after position 1 must directly follow a capital letter, so two
                        ' markers in a row fail.
                        previous = Mid(address, position - 1, 1)
                        If Asc(previous) < 65 OrElse Asc(previous) > 90 Then
                            Return isValid
                        End If
                        ' If the character after the marker is in this set, digitSeen is set
                        ' early, so any later letter or marker is rejected.
                        If ResourceProvider.MessageTable.GetString(64964).Contains(Mid(address, position + 1, 1)) Then
                            digitSeen = True
                        End If
                    ElseIf Asc(current) >= 48 AndAlso Asc(current) <= 57 Then
                        ' Only the position of the first digit is kept, because it splits the
                        ' column part from the row part.
                        If digitStart = 0 Then
                            digitStart = position
                        End If
                        If Not digitSeen Then
                            digitSeen = True
                        End If
                    Else
                        Return isValid
                    End If
                Next

                If digitStart <= 0 Then
                    isValid = True
                Else
                    ' Example: for "AB12", digitStart is 3, so columnPart is "AB" and the row text
                    ' taken below is Right(address, 4 - 3 + 1), which is "12".
                    Dim columnPart As String = Mid(address, 1, digitStart - 1)
                    ' A marker placed just before the row digits is stripped so that GetNameLength
                    ' sees only the column letters.
                    If columnPart.EndsWith(ResourceProvider.MessageTable.GetString(50872)) Then
                        columnPart = Left(columnPart, Len(columnPart) - 1)
                    End If

                    columnNumber = GetNameLength(columnPart)
                    If columnNumber <= 0 OrElse columnNumber > maxColumn Then
                        Return isValid
                    End If

                    rowNumber = CInt(Right(address, Len(address) - digitStart + 1))
                    If rowNumber > 0 AndAlso rowNumber <= maxRow Then
                        isValid = True
                    End If
                End If
            Catch ex As Exception
            End Try

            Return isValid
        End Function

        ''' <summary>
        ''' Returns True when the folder does not exist, or when the user agrees and the deletion
        ''' succeeds. It returns False when the user declines or the delete fails.
        ''' </summary>
        Public Function ConfirmAction(folderPath As String) As Boolean
            Dim result As Boolean = True

            Try
                If Directory.Exists(folderPath) Then
                    If MsgBox(CStr(GetString(64986)) & folderPath & CStr(GetString(65000)), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, ResourceProvider.MessageTable.GetString(380)) <> MsgBoxResult.Yes Then
                        result = False
                    Else
                        Try
                            ' Directory.Delete without the recursive flag throws on a non-empty
                            ' folder, and this inner catch turns that, or any other failure, into
                            ' a message and False.
                            Directory.Delete(folderPath)
                        Catch ex As Exception
                            MsgBox(ResourceProvider.MessageTable.GetString(65018) & folderPath & ResourceProvider.MessageTable.GetString(65038), MsgBoxStyle.Information, ResourceProvider.MessageTable.GetString(380))
                            result = False
                        End Try
                    End If
                End If
            Catch ex As Exception
                ' An unexpected error here leaves result at True.
                Global.AppContext.AppContext.ReportError()
            End Try

            Return result
        End Function

        Public Function UnescapeHexCodes(text As String) As String
            Dim result As String = ""

            Try
                ' Text without the escape marker is returned unchanged, and this also covers
                ' Nothing, because InStr then returns 0.
                If InStr(text, ResourceProvider.MessageTable.GetString(65088), CompareMethod.Binary) <= 0 Then
                    Return text
                End If

                ' Each regex match is replaced by whatever HexUnescaper.Default.DecodeHexMatch
                ' returns for it. After an exception, the function returns an empty string.
                result = Regex.Replace(text, CStr(GetString(65096)), New MatchEvaluator(AddressOf HexUnescaper.Default.DecodeHexMatch))
            Catch ex As Exception
                Global.AppContext.AppContext.ReportError()
            End Try

            Return result
        End Function

        ''' <summary>
        ''' Keeps only the characters whose UTF-16 code matches an entry in a comma-separated list,
        ''' preserving their order. Nothing yields an empty string.
        ''' </summary>
        Public Function ExpandRanges(text As String) As String
            Dim filtered As String = ""

            If text Is Nothing Then
                Return ""
            End If

            Try
                Dim rangeList As String = CStr(GetString(65138))
                Dim source As String = text
                Dim index As Integer = 0

                Do While index < Len(source)
                    Dim character As String = CStr(source.Chars(index))
                    Dim matched As Boolean = False
                    Dim code As UInteger = CUInt(AscW(character))
                    ' The list is split again for every character, and entries are tested in order
                    ' until the first match.
                    Dim ranges As String() = rangeList.Split(","c)

                    For rangeIndex As Integer = 0 To ranges.Length - 1
                        Dim rangeText As String = ranges(rangeIndex)
                        ' An entry containing the range separator is split on "-" into a lower and
                        ' an upper bound. Both bounds are inclusive, and each is prefixed with the
                        ' same table string before CUInt converts it.
                        If InStr(rangeText, CStr(GetString(24518)), CompareMethod.Binary) > 0 Then
                            Dim rangeStart As String = ResourceProvider.MessageTable.GetString(66360) & rangeText.Split("-"c)(0)
                            Dim rangeEnd As String = ResourceProvider.MessageTable.GetString(66360) & rangeText.Split("-"c)(1)
                            Dim lowerBound As UInteger = CUInt(rangeStart)
                            Dim upperBound As UInteger = CUInt(rangeEnd)
                            If code >= lowerBound AndAlso code <= upperBound Then
                                matched = True
                                Exit For
                            End If
                        ElseIf code = CUInt(CStr(GetString(66360)) & rangeText) Then
                            matched = True
                            Exit For
                        End If
                    Next

                    If matched Then
                        filtered = filtered & character
                    End If

                    index = index + 1
                Loop
            Catch ex As Exception
                Global.AppContext.AppContext.ReportError()
            End Try

            ' If an entry fails to convert, the error is reported and the characters kept up to
            ' that point are returned.
            Return filtered
        End Function

        Public Function FormatTemplate(prefix As String, value As String, suffix As String) As String
            Dim result As String = ""

            Try
                ' The value is trimmed before the two replacements. The second replacement runs on
                ' the output of the first, so text produced by the first can be replaced again.
                Dim cleaned As String = Trim(value)
                cleaned = cleaned.Replace(CStr(GetString(66368)), ResourceProvider.MessageTable.GetString(66376)).Replace(ResourceProvider.MessageTable.GetString(66386), ResourceProvider.MessageTable.GetString(16858))
                result = prefix & cleaned & suffix
            Catch ex As Exception
            End Try

            ' Any exception, for example a null value reaching Replace, returns an empty string
            ' rather than the prefix and suffix.
            Return result
        End Function

    End Module
End Namespace
