Namespace EXCEL必备工具箱
    Partial Public Class AmountTextToNumberForm
        Inherits Form

        ''' <summary>
        ''' Returns zero for empty text, text with no allowed character, a rejected separator or a
        ''' character outside the allowed set. Exceptions are caught, so the caller gets whatever
        ''' value had been built up when one occurred.
        ''' </summary>
        Private Function ParseAmount(ByRef value As Object) As Double
            Dim result As Double
            Dim amountText As String
            Dim ch As String
            Dim charsA As String
            Dim charsB As String
            Dim validChars As String
            Dim startPos As Integer
            Dim endPos As Integer
            Dim i As Integer
            Dim allValid As Boolean
            Dim digitChars As String
            Dim hasSeparator As Boolean
            Dim intPart As String
            Dim restPart As String
            Dim integerText As String
            Dim fractionText As String
            Dim intValid As Boolean
            Dim isNegative As Boolean
            Dim tenthsText As String
            Dim hundredthsText As String
            Dim tenthsDigits As String
            Dim hundredthsDigits As String

            result = 0
            amountText = CStr(value)
            ch = CStr(GetResourceString(21076))
            Try
                If amountText = "" Then
                    Return result
                End If
                ' This maps one form of the mark onto the one used for the integer/fraction split
                ' below, so both forms split the same way.
                amountText = amountText.Replace(CStr(GetResourceString(100750)), CStr(GetResourceString(10510)))
                If amountText.Contains(ResourceStrings.StringTable.GetString(100756)) Then
                    ' This maps another mark onto the one whose left part gets its own unit
                    ' fill-in further down.
                    amountText = amountText.Replace(ResourceStrings.StringTable.GetString(100756), ResourceStrings.StringTable.GetString(16858))
                End If
                charsA = ResourceStrings.StringTable.GetString(100762)
                charsB = CStr(GetResourceString(100796))
                validChars = CStr(GetResourceString(100830)) & charsA & charsB & CStr(GetResourceString(100858))

                startPos = 0
                endPos = 0
                ' The two scans find the first and last allowed characters. Anything outside that
                ' span is dropped, while other characters inside it are kept and rejected later.
                For i = 1 To Len(amountText)
                    ch = Mid(amountText, i, 1)
                    If validChars.Contains(ch) Then
                        startPos = i
                        Exit For
                    End If
                Next
                For i = Len(amountText) To 1 Step -1
                    ch = Mid(amountText, i, 1)
                    If validChars.Contains(ch) Then
                        endPos = i
                        Exit For
                    End If
                Next
                If startPos = 0 Then
                    Return result
                End If
                If endPos = 0 Then
                    Return result
                End If
                ' The span is inclusive: startPos 2 and endPos 5 keep 5 - 2 + 1 = 4 characters.
                amountText = Mid(amountText, startPos, endPos - startPos + 1)
                If amountText = "" Then
                    Return result
                End If

                ' Both separator forms are unified first, so the check and the removal below cover
                ' each of them.
                amountText = amountText.Replace(CStr(GetResourceString(56154)), CStr(GetResourceString(12048)))
                If amountText.Contains(ResourceStrings.StringTable.GetString(12048)) Then
                    hasSeparator = False
                    ' A separator counts only with a character from the set on both sides. The
                    ' scan stops at the first separator that fails, and the text is then rejected.
                    For i = 1 To Len(amountText)
                        If Mid(amountText, i, 1) = ResourceStrings.StringTable.GetString(12048) Then
                            If i > 1 AndAlso i < Len(amountText) AndAlso CStr(GetResourceString(64190)).Contains(Mid(amountText, i - 1, 1)) AndAlso CStr(GetResourceString(64190)).Contains(Mid(amountText, i + 1, 1)) Then
                                hasSeparator = True
                            Else
                                hasSeparator = False
                                Exit For
                            End If
                        End If
                    Next
                    If Not hasSeparator Then
                        Return result
                    End If
                End If
                ' Separators are removed only after the check, so they never reach the numeric
                ' conversion.
                amountText = amountText.Replace(CStr(GetResourceString(12048)), "")

                ' After trimming and separator removal, every remaining character must be allowed.
                allValid = True
                For i = 1 To Len(amountText)
                    If Not validChars.Contains(Mid(amountText, i, 1)) Then
                        allValid = False
                        Exit For
                    End If
                Next
                If Not allValid Then
                    Return result
                End If

                digitChars = ResourceStrings.StringTable.GetString(100872)
                ' Each check reads the text as left by the one before it, so an appended mark can
                ' trigger a later check; keep this order.
                If Len(amountText) >= 3 Then
                    If Mid(amountText, Len(amountText) - 1, 1) = ResourceStrings.StringTable.GetString(100930) AndAlso digitChars.Contains(Strings.Right(amountText, 1)) Then
                        amountText = amountText & CStr(GetResourceString(64462))
                    End If
                    If Mid(amountText, Len(amountText) - 1, 1) = ResourceStrings.StringTable.GetString(100936) AndAlso digitChars.Contains(Strings.Right(amountText, 1)) Then
                        amountText = amountText & CStr(GetResourceString(64462))
                    End If
                    If Mid(amountText, Len(amountText) - 1, 1) = ResourceStrings.StringTable.GetString(100942) AndAlso digitChars.Contains(Strings.Right(amountText, 1)) Then
                        amountText = amountText & ResourceStrings.StringTable.GetString(100930)
                    End If
                    If Mid(amountText, Len(amountText) - 1, 1) = CStr(GetResourceString(100948)) AndAlso digitChars.Contains(Strings.Right(amountText, 1)) Then
                        amountText = amountText & ResourceStrings.StringTable.GetString(100930)
                    End If
                    If Mid(amountText, Len(amountText) - 1, 1) = ResourceStrings.StringTable.GetString(10504) AndAlso digitChars.Contains(Strings.Right(amountText, 1)) Then
                        amountText = amountText & CStr(GetResourceString(100942))
                    End If
                    If Mid(amountText, Len(amountText) - 1, 1) = ResourceStrings.StringTable.GetString(100954) AndAlso digitChars.Contains(Strings.Right(amountText, 1)) Then
                        amountText = amountText & ResourceStrings.StringTable.GetString(100942)
                    End If
                    If Mid(amountText, Len(amountText) - 1, 1) = CStr(GetResourceString(10498)) AndAlso digitChars.Contains(Strings.Right(amountText, 1)) Then
                        amountText = amountText & CStr(GetResourceString(100960))
                    End If
                End If

                ' The same fill-in runs on the part before the first occurrence of this mark. The
                ' part after it is kept unchanged and rejoined.
                If amountText.Contains(ResourceStrings.StringTable.GetString(16858)) Then
                    intPart = Strings.Left(amountText, InStr(amountText, ResourceStrings.StringTable.GetString(16858)) - 1)
                    restPart = Strings.Right(amountText, Len(amountText) - InStr(amountText, ResourceStrings.StringTable.GetString(16858)))
                    If Len(intPart) >= 3 Then
                        If Mid(intPart, Len(intPart) - 1, 1) = ResourceStrings.StringTable.GetString(100930) AndAlso digitChars.Contains(Strings.Right(intPart, 1)) Then
                            intPart = intPart & ResourceStrings.StringTable.GetString(64462)
                        End If
                        If Mid(intPart, Len(intPart) - 1, 1) = ResourceStrings.StringTable.GetString(100936) AndAlso digitChars.Contains(Strings.Right(intPart, 1)) Then
                            intPart = intPart & ResourceStrings.StringTable.GetString(64462)
                        End If
                        If Mid(intPart, Len(intPart) - 1, 1) = ResourceStrings.StringTable.GetString(100942) AndAlso digitChars.Contains(Strings.Right(intPart, 1)) Then
                            intPart = intPart & ResourceStrings.StringTable.GetString(100930)
                        End If
                        If Mid(intPart, Len(intPart) - 1, 1) = ResourceStrings.StringTable.GetString(100948) AndAlso digitChars.Contains(Strings.Right(intPart, 1)) Then
                            intPart = intPart & ResourceStrings.StringTable.GetString(100930)
                        End If
                        If Mid(intPart, Len(intPart) - 1, 1) = CStr(GetResourceString(10504)) AndAlso digitChars.Contains(Strings.Right(intPart, 1)) Then
                            intPart = intPart & ResourceStrings.StringTable.GetString(100942)
                        End If
                        If Mid(intPart, Len(intPart) - 1, 1) = CStr(GetResourceString(100954)) AndAlso digitChars.Contains(Strings.Right(intPart, 1)) Then
                            intPart = intPart & ResourceStrings.StringTable.GetString(100942)
                        End If
                        If Mid(intPart, Len(intPart) - 1, 1) = ResourceStrings.StringTable.GetString(10498) AndAlso digitChars.Contains(Strings.Right(intPart, 1)) Then
                            intPart = intPart & CStr(GetResourceString(100960))
                        End If
                    End If
                    amountText = intPart & ResourceStrings.StringTable.GetString(16858) & restPart
                End If

                integerText = ""
                fractionText = ""
                ' Only the first occurrence splits the text; everything after it becomes the
                ' fraction text.
                If InStr(amountText, CStr(GetResourceString(10510))) > 0 Then
                    integerText = Mid(amountText, 1, InStr(amountText, CStr(GetResourceString(10510))) - 1)
                    fractionText = Strings.Right(amountText, Len(amountText) - InStr(amountText, ResourceStrings.StringTable.GetString(10510)))
                Else
                    integerText = amountText
                End If
                ' Without the split mark, a text holding either fraction mark is read as fraction
                ' only, with an integer part holding at most a leading sign.
                If Not amountText.Contains(CStr(GetResourceString(10510))) Then
                    If amountText.Contains(CStr(GetResourceString(100968))) Or amountText.Contains(ResourceStrings.StringTable.GetString(10522)) Then
                        If Mid(amountText, 1, 1) = ResourceStrings.StringTable.GetString(24518) OrElse Mid(amountText, 1, 1) = ResourceStrings.StringTable.GetString(100974) Then
                            integerText = Mid(amountText, 1, 1)
                            fractionText = Mid(amountText, 2)
                        Else
                            integerText = ""
                            fractionText = amountText
                        End If
                    End If
                End If

                intValid = True
                For i = 1 To Len(integerText)
                    ch = Mid(integerText, i, 1)
                    If Not validChars.Contains(ch) Then
                        intValid = False
                        Exit For
                    End If
                Next
                If Not intValid Then
                    Return result
                End If

                isNegative = False
                ' Only the integer part is checked for a leading sign. The sign is stripped here
                ' and applied at the end to the whole sum, fraction included.
                If Mid(integerText, 1, 1) = ResourceStrings.StringTable.GetString(24518) OrElse Mid(integerText, 1, 1) = ResourceStrings.StringTable.GetString(100974) Then
                    isNegative = True
                    integerText = Strings.Right(integerText, Len(integerText) - 1)
                End If
                ' Plain numeric text goes straight to CDbl; anything else is passed to
                ' ConvertTextToNumber.
                If IsNumeric(integerText) Then
                    result = CDbl(integerText)
                Else
                    result = CDbl(ConvertTextToNumber(integerText))
                End If

                If fractionText <> "" Then
                    tenthsText = ""
                    hundredthsText = ""
                    ' If the tenths mark is present, the text to its left is tenths and the text
                    ' to its right is hundredths. If the text only ends in the hundredths mark,
                    ' all of it is hundredths; otherwise all of it is tenths.
                    If InStr(fractionText, ResourceStrings.StringTable.GetString(100968)) > 0 Then
                        tenthsText = Strings.Left(fractionText, InStr(fractionText, CStr(GetResourceString(100968))) - 1)
                        hundredthsText = Strings.Right(fractionText, Len(fractionText) - InStr(fractionText, CStr(GetResourceString(100968))))
                    ElseIf Strings.Right(fractionText, 1) = ResourceStrings.StringTable.GetString(10522) Then
                        tenthsText = ""
                        hundredthsText = fractionText
                    Else
                        tenthsText = fractionText
                        hundredthsText = ""
                    End If
                    tenthsDigits = ""
                    hundredthsDigits = ""
                    If tenthsText <> "" Then
                        For i = 1 To Len(tenthsText)
                            ' Each character is mapped on its own and the results are concatenated
                            ' before scaling. For example, integer 12 with tenths "3" and
                            ' hundredths "4" gives 12 + 0.3 + 0.04 = 12.34.
                            tenthsDigits = tenthsDigits & ReadWorkbookValue(Mid(tenthsText, i, 1), False)
                        Next
                        result = result + CDbl(tenthsDigits) * 0.1
                    End If
                    ' The trailing hundredths mark is cut off so it is not mapped as a digit.
                    If Strings.Right(hundredthsText, 1) = ResourceStrings.StringTable.GetString(10522) Then
                        hundredthsText = Strings.Left(hundredthsText, Len(hundredthsText) - 1)
                    End If
                    If hundredthsText <> "" Then
                        For i = 1 To Len(hundredthsText)
                            hundredthsDigits = hundredthsDigits & ReadWorkbookValue(Mid(hundredthsText, i, 1), False)
                        Next
                        result = result + CDbl(hundredthsDigits) * 0.01
                    End If
                End If

                If isNegative Then
                    result = result * -1
                End If
            Catch ex As Exception
                ' The result is not reset here. A failure after the integer part was converted
                ' still returns that partial value.
                InvokeSharedInit()
            End Try
            Return result
        End Function
    End Class
End Namespace
