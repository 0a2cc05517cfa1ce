Namespace EXCEL必备工具箱
    Partial Public Class TextExtractForm
        Inherits System.Windows.Forms.Form

        Private Function BuildFormattedText(ByVal S As String, ByVal DJF As String) As String
            Dim result As String = ""
            Dim fromPos As Integer = 0
            Dim toPos As Integer = 0
            Dim lenS As Integer = Len(S)
            Dim endOccurrence As Integer
            Dim endOccurrence2 As Integer
            Dim startOccurrence As Integer
            Dim leftPart As String
            Dim rightPart As String

            Try
                ' Delimiter matching here is ordinal and case-sensitive; when the delimiter is
                ' absent, the empty string is returned and no text marking is applied.
                If Not S.Contains(DJF) Then
                    Return ""
                End If

                '提取
                If DC_TQ.Checked Then
                    If DC_R1.Checked Then
                        fromPos = CountOccurrences(S, DJF, CInt(DC_R1_N1.Value))
                        If fromPos <> lenS Then
                            result = Strings.Left(S, fromPos - 1)
                        Else
                            result = S
                        End If
                        If fromPos < lenS Then
                            If DC_R1_Check.Checked Then
                                result = result & DJF
                            End If
                        End If
                    End If

                    If DC_R2.Checked Then
                        fromPos = Validation.ExcelHelper.FindNthOccurrence(S, DJF, CInt(DC_R2_N1.Value))
                        endOccurrence = CInt(MultiDelimiterRule2Count.Value)
                        ' Counting from the end turns the count into its position from the start.
                        ' With 4 delimiters, the 1st from the end becomes 4 - 1 + 1 = 4.
                        If DC_R2_com.Text = DirectCast(GetLookupItem(243700), String) Then
                            endOccurrence = getDJFcount(S, DJF) - endOccurrence + 1
                        End If
                        ' A count larger than the number of delimiters gives zero or less, which
                        ' leaves the result empty.
                        If endOccurrence > 0 Then
                            toPos = CountOccurrences(S, DJF, endOccurrence)
                            ' A range whose end is not after its start yields an empty result in
                            ' extract mode.
                            If toPos > fromPos Then
                                If toPos < lenS Then
                                    ' With delimiters at positions 2 and 5 in "a,bc,d", Mid(S, 3,
                                    ' 2) gives "bc". The text between them is taken without either
                                    ' delimiter.
                                    result = Mid(S, fromPos + Len(DJF), toPos - fromPos - Len(DJF))
                                Else
                                    ' At the end of the string, the length is one character longer
                                    ' than in the branch above.
                                    result = Mid(S, fromPos + Len(DJF), toPos - (fromPos - 1) - Len(DJF))
                                End If
                                If fromPos > 1 Then
                                    If DC_R2_Check1.Checked Then
                                        result = DJF & result
                                    End If
                                End If
                                If toPos < lenS Then
                                    If DC_R2_Check2.Checked Then
                                        result = result & DJF
                                    End If
                                End If
                            End If
                        End If
                    End If

                    If DC_R3.Checked Then
                        startOccurrence = CInt(DC_R3_N1.Value)
                        If DC_R3_com.Text = DirectCast(GetLookupItem(243700), String) Then
                            startOccurrence = getDJFcount(S, DJF) - startOccurrence + 1
                        End If
                        If startOccurrence > 0 Then
                            fromPos = Validation.ExcelHelper.FindNthOccurrence(S, DJF, startOccurrence)
                            If fromPos <> lenS Then
                                ' For "ab,cd" with the delimiter at 3, this is Right(S, 5 - 1 - 2)
                                ' = "cd", the text after the delimiter.
                                result = Strings.Right(S, lenS - Len(DJF) - (fromPos - 1))
                            Else
                                result = ""
                            End If
                            If fromPos < lenS Then
                                If fromPos > 1 Then
                                    If DC_R3_check.Checked Then
                                        result = DJF & result
                                    End If
                                End If
                            End If
                        Else
                            ' Counting from the end past the first delimiter means everything
                            ' follows it, so the whole text is returned.
                            If DC_R3_com.Text = ResourceStrings.StringTable.GetString(243700) Then
                                result = S
                            End If
                        End If
                    End If
                End If

                '去除
                If DC_QC.Checked Then
                    If DC_R1.Checked Then
                        fromPos = Validation.ExcelHelper.FindNthOccurrence(S, DJF, CInt(DC_R1_N1.Value))
                        If fromPos <> lenS Then
                            result = Strings.Right(S, Len(S) - (fromPos - 1) - Len(DJF))
                        Else
                            result = ""
                        End If
                        If fromPos < lenS Then
                            ' In remove mode the check boxes work the other way round: a checked
                            ' box drops the delimiter, and an unchecked box puts it back.
                            If Not DC_R1_Check.Checked Then
                                result = DJF & result
                            End If
                        End If
                    End If

                    If DC_R2.Checked Then
                        fromPos = CountOccurrences(S, DJF, CInt(DC_R2_N1.Value))
                        endOccurrence2 = CInt(MultiDelimiterRule2Count.Value)
                        If DC_R2_com.Text = ResourceStrings.StringTable.GetString(243700) Then
                            endOccurrence2 = getDJFcount(S, DJF) - endOccurrence2 + 1
                        End If
                        If endOccurrence2 > 0 Then
                            toPos = Validation.ExcelHelper.FindNthOccurrence(S, DJF, endOccurrence2)
                            ' An end that is not after the start leaves the text unchanged, unlike
                            ' extract mode, which returns empty.
                            If toPos > fromPos Then
                                leftPart = Strings.Left(S, fromPos - 1)
                                rightPart = Strings.Right(S, Len(S) - (toPos - 1) - Len(DJF))
                                If fromPos > 1 Then
                                    If Not DC_R2_Check1.Checked Then
                                        leftPart = leftPart & DJF
                                    End If
                                End If
                                If toPos < lenS Then
                                    If Not DC_R2_Check2.Checked Then
                                        rightPart = DJF & rightPart
                                    End If
                                End If
                                result = leftPart & rightPart
                            Else
                                result = S
                            End If
                        Else
                            ' A count from the end that runs past the start also leaves the text
                            ' unchanged.
                            result = S
                        End If
                    End If

                    If DC_R3.Checked Then
                        fromPos = Validation.ExcelHelper.FindNthOccurrence(S, DJF, CInt(DC_R3_N1.Value))
                        If fromPos <> lenS Then
                            result = Strings.Left(S, fromPos - 1)
                        Else
                            result = S
                        End If
                        If fromPos < lenS Then
                            If fromPos > 1 Then
                                If Not DC_R3_check.Checked Then
                                    result = result & DJF
                                End If
                            End If
                        End If
                    End If
                End If

                ' Date-like results get the resource 21076 prefix so the sheet keeps them as
                ' typed. This check runs before the numeric check.
                If result <> "" Then
                    If IsDate(result) Then
                        result = ResourceStrings.StringTable.GetString(21076) & result
                    End If
                End If

                If result <> "" Then
                    If IsNumeric(result) Then
                        ' Numbers of up to 11 characters, or containing resource 16858, are
                        ' prefixed only when their first character matches resource 21820. Longer
                        ' numbers are always prefixed.
                        If Len(result) <= 11 OrElse result.Contains(ResourceStrings.StringTable.GetString(16858)) Then
                            If Mid(result, 1, 1) = ResourceStrings.StringTable.GetString(21820) Then
                                result = DirectCast(GetLookupItem(21076), String) & result
                            End If
                        Else
                            result = DirectCast(GetLookupItem(21076), String) & result
                        End If
                    End If
                End If

            Catch ex As Exception
                ' After an error, whatever result was built so far is returned.
                AppContext.ErrorReporter.ReportError()
            End Try

            Return result
        End Function

        ''' <summary>
        ''' Counts non-overlapping occurrences by cutting the text after each match. For example,
        ''' "aaa" with "aa" counts 1, and "a,b,,c" with "," counts 3.
        ''' </summary>
        Public Function getDJFcount(ByVal S As String, ByVal DJF As String) As Integer
            Dim num As Integer = 0
            Dim count As Integer = 0
            Try
                Do While S.Contains(DJF)
                    num = InStr(S, DJF, CompareMethod.Binary)
                    count = count + 1
                    S = Strings.Right(S, Len(S) - (num - 1) - Len(DJF))
                Loop

            Catch ex As Exception
                AddinGlobals.RestoreExcelState()
            End Try
            Return count
        End Function

        Private Sub RunFormatting()
            Try
                ' The sample preview is built only before initialization completes. It uses fixed
                ' text in which the delimiter occurs twice.
                If Not _isInitialized Then
                    Dim S = "0092行态度大概(是吧)本案在陕西吧唧dá"
                    Dim DJF = "吧"
                    DC_example.Text = BuildFormattedText(S, DJF)
                End If

            Catch ex As Exception
                AppContext.ErrorReporter.ReportError()
            End Try

        End Sub

    End Class
End Namespace
