Namespace EXCEL必备工具箱
    Partial Public Class TextExtractForm
        Inherits System.Windows.Forms.Form

        Private Function ParseText(source As String) As String
            Dim result As String = ""
            Dim currentChar As String = ""
            Dim textLength As Integer = Len(source)
            Try
                ' Len and the empty comparison also treat Nothing as empty, so null input returns
                ' "" before any arrays are built.
                If source = "" Then
                    Return ""
                End If

                ' Bounds run 0..textLength so positions match Mid's 1-based indexing; index 0 is
                ' never set.
                Dim kind1Flags(textLength) As Boolean
                Dim kind2Flags(textLength) As Boolean
                Dim numberFlags(textLength) As Boolean
                ' Index 0 of every Starts and Ends array is a placeholder, so UBound equals the
                ' number of runs found and run N sits at index N, matching the 1-based counts from
                ' the spin boxes.
                Dim kind1Starts(0) As Object
                Dim kind2Starts(0) As Object
                Dim numberStarts(0) As Object
                Dim kind1Ends(0) As Object
                Dim kind2Ends(0) As Object
                Dim numberEnds(0) As Object
                Dim itemIndex As Integer = 0
                Dim secondIndex As Integer = 0
                Dim inRun As Boolean

                '数字的匹配模式
                Dim numberPattern As String = ResourceStrings.StringTable.GetString(447364)
                ' The user's text is placed between the two pattern pieces, so those characters
                ' also count as number characters.
                If LB_CheckST.Checked Then
                    numberPattern = ResourceStrings.StringTable.GetString(448266) & GetLbStnum(Me).Text & ResourceStrings.StringTable.GetString(21486)
                End If
                Dim keepDecimal As Boolean = LB_check3.Checked

                '逐字符分类
                For scanPos As Integer = 1 To textLength
                    currentChar = Mid(source, scanPos, 1)
                    ' The ElseIf chain means the first matching class wins, so a character taken
                    ' as the first kind is never also counted as a number.
                    If currentChar Like ResourceStrings.StringTable.GetString(416914) Then
                        kind1Flags(scanPos) = True
                    ElseIf currentChar Like ResourceStrings.StringTable.GetString(447298) Then
                        kind2Flags(scanPos) = True
                    ElseIf currentChar Like numberPattern Then
                        numberFlags(scanPos) = True
                    ElseIf currentChar = ResourceStrings.StringTable.GetString(24518) Then
                        If keepDecimal Then
                            If scanPos < textLength Then
                                If Mid(source, scanPos + 1, 1) Like CStr(GetLookupItem(447364)) Then
                                    numberFlags(scanPos) = True
                                End If
                            End If
                        End If
                    ElseIf currentChar = CStr(GetLookupItem(16858)) Then
                        If keepDecimal Then
                            ' This character needs a digit on both sides, so it is never marked at
                            ' the first or last position.
                            If scanPos > 1 AndAlso scanPos < textLength Then
                                If Mid(source, scanPos - 1, 1) Like ResourceStrings.StringTable.GetString(447364) Then
                                    If Mid(source, scanPos + 1, 1) Like CStr(GetLookupItem(447364)) Then
                                        numberFlags(scanPos) = True
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next

                ' Run boundaries are only built for these two modes; the third mode lists single
                ' positions further down.
                If GetLbR1(Me).Checked OrElse RadioButton2.Checked Then
                    '第一类字符的连续段
                    inRun = False
                    ' Example: in a 6-character text with flags at 3, 4, 5 and 6, the starts
                    ' become 3 and the end becomes 6 through the fill-in after the loop; flags at
                    ' 3 and 4 only give start 3, end 4.
                    For runPos1 As Integer = 1 To UBound(kind1Flags)
                        If Not inRun Then
                            If kind1Flags(runPos1) Then
                                ' Starts and Ends grow together so both keep the same index for
                                ' the same run.
                                ReDim Preserve kind1Starts(UBound(kind1Starts) + 1)
                                ReDim Preserve kind1Ends(UBound(kind1Ends) + 1)
                                kind1Starts(UBound(kind1Starts)) = runPos1
                            End If
                        End If
                        If inRun Then
                            If Not kind1Flags(runPos1) Then
                                kind1Ends(UBound(kind1Ends)) = runPos1 - 1
                            End If
                        End If
                        inRun = kind1Flags(runPos1)
                    Next
                    ' A run that reaches the last character never sees a False flag, so its end
                    ' slot is still Nothing, which compares equal to 0 here; it is filled with
                    ' textLength. With no runs at all this writes into the unused placeholder at
                    ' index 0.
                    If kind1Ends(UBound(kind1Ends)) = 0 Then
                        kind1Ends(UBound(kind1Ends)) = textLength
                    End If

                    '第二类字符的连续段
                    inRun = False
                    For runPos2 As Integer = 1 To UBound(kind2Flags)
                        If Not inRun Then
                            If kind2Flags(runPos2) Then
                                ReDim Preserve kind2Starts(UBound(kind2Starts) + 1)
                                ReDim Preserve kind2Ends(UBound(kind2Ends) + 1)
                                kind2Starts(UBound(kind2Starts)) = runPos2
                            End If
                        End If
                        If inRun Then
                            If Not kind2Flags(runPos2) Then
                                kind2Ends(UBound(kind2Ends)) = runPos2 - 1
                            End If
                        End If
                        inRun = kind2Flags(runPos2)
                    Next
                    If kind2Ends(UBound(kind2Ends)) = 0 Then
                        kind2Ends(UBound(kind2Ends)) = textLength
                    End If

                    '数字的连续段
                    inRun = False
                    For runPos3 As Integer = 1 To UBound(numberFlags)
                        If Not inRun Then
                            If numberFlags(runPos3) Then
                                ReDim Preserve numberStarts(UBound(numberStarts) + 1)
                                ReDim Preserve numberEnds(UBound(numberEnds) + 1)
                                numberStarts(UBound(numberStarts)) = runPos3
                            End If
                        End If
                        If inRun Then
                            If Not numberFlags(runPos3) Then
                                numberEnds(UBound(numberEnds)) = runPos3 - 1
                            End If
                        End If
                        inRun = numberFlags(runPos3)
                    Next
                    If numberEnds(UBound(numberEnds)) = 0 Then
                        numberEnds(UBound(numberEnds)) = textLength
                    End If

                    If LB_R1.Checked Then
                        itemIndex = CInt(LB_N11.Value)
                        If GetLbR1Sx(Me).Text = ResourceStrings.StringTable.GetString(243700) Then
                            If LB_R1_XX1.Checked Then
                                ' Counting from the end: with 4 runs, N=1 selects run 4 and N=4
                                ' selects run 1.
                                itemIndex = UBound(kind1Starts) - itemIndex + 1
                            End If
                            If LB_R1_XX2.Checked Then
                                itemIndex = UBound(kind2Starts) - itemIndex + 1
                            End If
                            If LB_R1_XX3.Checked Then
                                itemIndex = UBound(numberStarts) - itemIndex + 1
                            End If
                        End If
                        If itemIndex < 1 Then
                            ' A reversed count larger than the run count gives zero or less;
                            ' 100000000 is above any UBound, so the out-of-range branches below
                            ' are taken instead of reading the placeholder.
                            itemIndex = 100000000
                        End If

                        If GetLbHq(Me).Checked Then
                            If LB_R1_XX1.Checked Then
                                If itemIndex > UBound(kind1Starts) Then
                                    result = ""
                                Else
                                    ' Run 4..6 gives Mid(source, 4, 3).
                                    result = Mid(source, CInt(kind1Starts(itemIndex)), CInt(kind1Ends(itemIndex) - kind1Starts(itemIndex) + 1))
                                End If
                            End If
                            If LB_R1_XX2.Checked Then
                                If itemIndex <= UBound(kind2Starts) Then
                                    result = Mid(source, CInt(kind2Starts(itemIndex)), CInt(kind2Ends(itemIndex) - kind2Starts(itemIndex) + 1))
                                Else
                                    result = ""
                                End If
                            End If
                            If LB_R1_XX3.Checked Then
                                If itemIndex <= UBound(numberStarts) Then
                                    result = Mid(source, CInt(numberStarts(itemIndex)), CInt(numberEnds(itemIndex) - numberStarts(itemIndex) + 1))
                                Else
                                    result = ""
                                End If
                            End If
                        End If

                        If LB_QC.Checked Then
                            If LB_R1_XX1.Checked Then
                                If itemIndex > UBound(kind1Starts) Then
                                    result = source
                                Else
                                    ' Removing run 4..6 from a 10-character text keeps Left 3 and
                                    ' Right 4, i.e. characters 1-3 and 7-10.
                                    result = Strings.Left(source, CInt(kind1Starts(itemIndex) - 1)) & Strings.Right(source, CInt(Len(source) - kind1Ends(itemIndex)))
                                End If
                            End If
                            If LB_R1_XX2.Checked Then
                                If itemIndex <= UBound(kind2Starts) Then
                                    result = Strings.Left(source, CInt(kind2Starts(itemIndex) - 1)) & Strings.Right(source, CInt(Len(source) - kind2Ends(itemIndex)))
                                Else
                                    result = source
                                End If
                            End If
                            If LB_R1_XX3.Checked Then
                                If itemIndex <= UBound(numberStarts) Then
                                    result = Strings.Left(source, CInt(numberStarts(itemIndex) - 1)) & Strings.Right(source, CInt(Len(source) - numberEnds(itemIndex)))
                                Else
                                    result = source
                                End If
                            End If
                        End If
                    End If

                    If GetLbR2(Me).Checked Then
                        itemIndex = CInt(GetLbN21(Me).Value)
                        secondIndex = CInt(GetLbN22(Me).Value)
                        Dim startType As String = GetLbCom21(Me).Text
                        Dim endType As String = GetLbCom22(Me).Text
                        Dim startPos As Integer = 0
                        Dim endPos As Integer = 0
                        Dim endLast As Integer = 0
                        Dim endMissing As Boolean = False

                        ' If the start item does not exist, extraction yields "" and removal
                        ' leaves the text unchanged.
                        If (startType = ResourceStrings.StringTable.GetString(150688) AndAlso itemIndex > UBound(kind1Starts)) OrElse
                           (startType = ResourceStrings.StringTable.GetString(441468) AndAlso itemIndex > UBound(kind2Starts)) OrElse
                           (startType = ResourceStrings.StringTable.GetString(51948) AndAlso itemIndex > UBound(numberStarts)) Then
                            If GetLbHq(Me).Checked Then
                                result = ""
                            Else
                                result = source
                            End If
                        Else
                            If startType = ResourceStrings.StringTable.GetString(150688) Then
                                If GetLbCheck1(Me).Checked Then
                                    startPos = CInt(kind1Starts(itemIndex))
                                Else
                                    ' Starting after the run can give textLength + 1 when the run
                                    ' ends the text; Mid then returns "".
                                    startPos = CInt(kind1Ends(itemIndex) + 1)
                                End If
                            End If
                            If startType = ResourceStrings.StringTable.GetString(441468) Then
                                If LB_check1.Checked Then
                                    startPos = CInt(kind2Starts(itemIndex))
                                Else
                                    startPos = CInt(kind2Ends(itemIndex) + 1)
                                End If
                            End If
                            If startType = ResourceStrings.StringTable.GetString(51948) Then
                                If LB_check1.Checked Then
                                    startPos = CInt(numberStarts(itemIndex))
                                Else
                                    startPos = CInt(numberEnds(itemIndex) + 1)
                                End If
                            End If

                            If endType = CStr(GetLookupItem(150688)) Then
                                If secondIndex <= UBound(kind1Starts) Then
                                    endPos = CInt(kind1Starts(secondIndex))
                                    endLast = CInt(kind1Ends(secondIndex))
                                Else
                                    ' A missing end item is not an error; it means "to the end of
                                    ' the text" below.
                                    endMissing = True
                                End If
                            End If
                            If endType = ResourceStrings.StringTable.GetString(441468) Then
                                If secondIndex > UBound(kind2Starts) Then
                                    endMissing = True
                                Else
                                    endPos = CInt(kind2Starts(secondIndex))
                                    endLast = CInt(kind2Ends(secondIndex))
                                End If
                            End If
                            If endType = ResourceStrings.StringTable.GetString(51948) Then
                                If secondIndex > UBound(numberStarts) Then
                                    endMissing = True
                                Else
                                    endPos = CInt(numberStarts(secondIndex))
                                    endLast = CInt(numberEnds(secondIndex))
                                End If
                            End If

                            If LB_HQ.Checked Then
                                If endMissing Then
                                    ' Start 4 in a 10-character text takes Mid(source, 4, 7), i.e.
                                    ' characters 4-10.
                                    result = Mid(source, startPos, textLength - startPos + 1)
                                ElseIf endPos >= startPos Then
                                    ' The end run itself is excluded: start 3 with end run 7..8
                                    ' gives characters 3-6, plus 7-8 when the option below is
                                    ' checked.
                                    result = Mid(source, startPos, endPos - startPos)
                                    If GetLbCheck2(Me).Checked Then
                                        result = result & Mid(source, endPos, endLast - endPos + 1)
                                    End If
                                End If
                            End If

                            If GetLbQc(Me).Checked Then
                                If endMissing Then
                                    result = Strings.Left(source, startPos - 1)
                                ElseIf endPos < startPos Then
                                    result = source
                                Else
                                    result = Strings.Left(source, startPos - 1)
                                    If LB_check2.Checked Then
                                        ' Drops everything from the start through the end of the
                                        ' end run.
                                        result = result & Strings.Right(source, Len(source) - endLast)
                                    Else
                                        ' Drops only up to the end run, keeping the end run and
                                        ' what follows.
                                        result = result & Strings.Right(source, Len(source) - endPos + 1)
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If

                If GetLbR3(Me).Checked Then
                    ' Here every matching position is appended on its own, not runs, so item N is
                    ' the Nth matching character. The Ends arrays are not filled in this mode.
                    For listPos1 As Integer = 1 To UBound(kind1Flags)
                        If kind1Flags(listPos1) Then
                            ReDim Preserve kind1Starts(UBound(kind1Starts) + 1)
                            kind1Starts(UBound(kind1Starts)) = listPos1
                        End If
                    Next
                    For listPos2 As Integer = 1 To UBound(kind2Flags)
                        If kind2Flags(listPos2) Then
                            ReDim Preserve kind2Starts(UBound(kind2Starts) + 1)
                            kind2Starts(UBound(kind2Starts)) = listPos2
                        End If
                    Next
                    For listPos3 As Integer = 1 To UBound(numberFlags)
                        If numberFlags(listPos3) Then
                            ReDim Preserve numberStarts(UBound(numberStarts) + 1)
                            numberStarts(UBound(numberStarts)) = listPos3
                        End If
                    Next

                    itemIndex = CInt(GetLbN31(Me).Value)
                    secondIndex = CInt(NumericUpDown32.Value)
                    Dim startType2 As String = ComboBox31.Text
                    Dim endType2 As String = GetLbCom32(Me).Text
                    Dim startPos2 As Integer = 0
                    Dim endPos2 As Integer = 0
                    Dim endMissing2 As Boolean = False

                    If (startType2 = CStr(GetLookupItem(150688)) AndAlso itemIndex > UBound(kind1Starts)) OrElse
                       (startType2 = ResourceStrings.StringTable.GetString(441468) AndAlso itemIndex > UBound(kind2Starts)) OrElse
                       (startType2 = ResourceStrings.StringTable.GetString(51948) AndAlso itemIndex > UBound(numberStarts)) Then
                        If GetLbHq(Me).Checked Then
                            result = ""
                        Else
                            result = source
                        End If
                    Else
                        If startType2 = ResourceStrings.StringTable.GetString(150688) Then
                            startPos2 = CInt(kind1Starts(itemIndex))
                        End If
                        If startType2 = ResourceStrings.StringTable.GetString(441468) Then
                            startPos2 = CInt(kind2Starts(itemIndex))
                        End If
                        If startType2 = CStr(GetLookupItem(51948)) Then
                            startPos2 = CInt(numberStarts(itemIndex))
                        End If
                        ' Without this option the start character itself is skipped: start
                        ' position 5 begins the span at 6.
                        If Not GetLbCheck1(Me).Checked Then
                            startPos2 = startPos2 + 1
                        End If

                        If endType2 = ResourceStrings.StringTable.GetString(150688) Then
                            If secondIndex <= UBound(kind1Starts) Then
                                endPos2 = CInt(kind1Starts(secondIndex))
                            Else
                                endMissing2 = True
                            End If
                        End If
                        If endType2 = ResourceStrings.StringTable.GetString(441468) Then
                            If secondIndex <= UBound(kind2Starts) Then
                                endPos2 = CInt(kind2Starts(secondIndex))
                            Else
                                endMissing2 = True
                            End If
                        End If
                        If endType2 = CStr(GetLookupItem(51948)) Then
                            If secondIndex <= UBound(numberStarts) Then
                                endPos2 = CInt(numberStarts(secondIndex))
                            Else
                                endMissing2 = True
                            End If
                        End If

                        If GetLbHq(Me).Checked Then
                            If endMissing2 Then
                                result = Mid(source, startPos2, textLength - startPos2 + 1)
                            ElseIf endPos2 >= startPos2 Then
                                result = Mid(source, startPos2, endPos2 - startPos2)
                                If GetLbCheck2(Me).Checked Then
                                    ' In this mode the end item is a single character, so only
                                    ' that one character is appended.
                                    result = result & Mid(source, endPos2, 1)
                                End If
                            End If
                        End If

                        If LB_QC.Checked Then
                            If endMissing2 Then
                                result = Strings.Left(source, startPos2 - 1)
                            ElseIf endPos2 >= startPos2 Then
                                result = Strings.Left(source, startPos2 - 1)
                                If GetLbCheck2(Me).Checked Then
                                    ' Drops through the end character, or keeps it in the other
                                    ' branch.
                                    result = result & Strings.Right(source, Len(source) - endPos2)
                                Else
                                    result = result & Strings.Right(source, Len(source) - endPos2 + 1)
                                End If
                            Else
                                result = source
                            End If
                        End If
                    End If
                End If

                '去除指定字符
                Dim removeChars As New List(Of String)
                Dim removeText As String = ""
                ' Removal only applies when the option is both enabled and checked.
                If LB_checkHLFGF.Enabled Then
                    If LB_checkHLFGF.Checked Then
                        removeText = LB_checkHLFGF_text.Text
                    End If
                End If
                If removeText <> "" Then
                    ' Characters treated as part of numbers by the two options are protected and
                    ' never stripped, even if listed for removal.
                    Dim keptChars As String = CStr(IIf(GetLbCheck3(Me).Checked, ResourceStrings.StringTable.GetString(448278), "") & IIf(GetLbCheckSt(Me).Checked, GetLbStnum(Me).Text, ""))
                    For charPos As Integer = 1 To Len(removeText)
                        Dim oneChar As String = Mid(removeText, charPos, 1)
                        ' Each listed character is kept once, so duplicates in the box do not
                        ' repeat the replace.
                        If Not keptChars.Contains(oneChar) Then
                            If Not removeChars.Contains(oneChar) Then
                                removeChars.Add(oneChar)
                            End If
                        End If
                    Next
                End If
                ' Stripping runs on the extracted or trimmed result, not on the source.
                If result <> "" Then
                    If removeChars.Count > 0 Then
                        For Each removeChar As String In removeChars
                            result = Replace(result, removeChar, "")
                        Next
                    End If
                End If

                If result <> "" Then
                    ' Date-like text gets the marker first; the numeric test below then sees the
                    ' marked text.
                    If IsDate(result) Then
                        result = CStr(GetLookupItem(21076)) & result
                    End If
                End If
                If result <> "" Then
                    If IsNumeric(result) Then
                        ' Numeric results longer than 11 characters are marked unless they contain
                        ' the character from entry 16858. The length counts every character,
                        ' including a sign.
                        If Len(result) > 11 AndAlso Not result.Contains(ResourceStrings.StringTable.GetString(16858)) Then
                            result = ResourceStrings.StringTable.GetString(21076) & result
                        ElseIf Mid(result, 1, 1) = ResourceStrings.StringTable.GetString(21820) Then
                            result = ResourceStrings.StringTable.GetString(21076) & result
                        End If
                    End If
                End If
            Catch ex As Exception
                ' On any exception the state is reset and whatever result held at that point is
                ' returned, possibly "" or a partial value.
                AddinGlobals.RestoreExcelState()
            End Try
            Return result
        End Function

    End Class
End Namespace
