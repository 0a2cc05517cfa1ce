' Sorts a string array in place by pairwise exchange. Each pair is compared after their shared
' leading characters are dropped, and NormalizeSegments rewrites both keys when IsFileOpen and
' IsKnownName accept the current first characters. Separately, an Excel selection becomes a list
' of AreaBounds through late-bound property reads, and ContainsCell searches that list for a row
' and column. Errors go to AppContext.ReportError, or to RefreshWorkbook in IsKnownName, instead
' of propagating.
Imports Excel = Microsoft.Office.Interop.Excel

Namespace App.RomanNumerals
Partial Module DigitChecker

    ''' <summary>
    ''' Each position lnF is compared with every later position and swapped when the pair is out of
    ''' order, so after the inner loop Arr(lnF) holds the first key in the chosen order. True sorts
    ''' ascending and False descending. An exception is reported and leaves the array as far as the
    ''' sort got.
    ''' </summary>
    Public Sub SortStrings(ByRef Arr() As String, Optional SortDirection As Boolean = True, Optional IgnoreCase As Boolean = False)
        Dim Q, TmpSTR, TmpNumADD, FirstA, FirstB, CharA, CharB As String
        Dim lnF, TmpStep As Integer
        Dim SwapFlagEXIST As Boolean
        Try
            Q = ""
            TmpSTR = ""
            TmpNumADD = ""
            FirstA = ""
            FirstB = ""
            SwapFlagEXIST = False
            For lnF = 0 To UBound(Arr, 1)
                For TmpStep = lnF + 1 To UBound(Arr, 1)
                    SwapFlagEXIST = False
                    ' Comparisons work on copies, so IgnoreCase lowercases only these keys and the
                    ' stored elements keep their case.
                    TmpSTR = Arr(lnF)
                    TmpNumADD = Arr(TmpStep)
                    If IgnoreCase Then
                        TmpSTR = LCase(TmpSTR)
                        TmpNumADD = LCase(TmpNumADD)
                    End If

                    ' Strips the shared prefix: for "apple" and "apricot" it drops "a" and "p",
                    ' stops at "p" versus "r", and the later test compares "ple" with "ricot". It
                    ' also stops when either key runs out, so with "ap" and "apple" the empty key
                    ' sorts first when ascending.
                    Do
                        CharA = Mid(TmpSTR, 1, 1)
                        CharB = Mid(TmpNumADD, 1, 1)
                        If CharA = "" Then Exit Do
                        If CharB = "" Then Exit Do
                        If IsFileOpen(CharA) And IsKnownName(CharB) Then
                            ' Both keys are replaced, and the loop then resumes on the rewritten
                            ' strings.
                            NormalizeSegments(TmpSTR, TmpNumADD)
                        ElseIf CharA = CharB Then
                            TmpSTR = Right(TmpSTR, Len(TmpSTR) - 1)
                            TmpNumADD = Right(TmpNumADD, Len(TmpNumADD) - 1)
                        Else
                            Exit Do
                        End If
                    Loop

                    FirstA = Mid(TmpSTR, 1, 1)
                    FirstB = Mid(TmpNumADD, 1, 1)
                    If FirstA <> "" Then
                        If FirstB <> "" Then
                            ' The keys are replaced by lookups on these single characters only
                            ' when both first characters fall outside this Asc range.
                            If Asc(FirstA) < 0 OrElse Asc(FirstA) > 256 Then
                                If Asc(FirstB) < 0 OrElse Asc(FirstB) > 256 Then
                                    TmpSTR = XRdwFpvP3u(FirstA)
                                    TmpNumADD = DirectCast(GetFilePath(FirstB), String)
                                End If
                            End If
                        End If
                    End If

                    If SortDirection = True Then
                        If TmpSTR > TmpNumADD Then
                            SwapFlagEXIST = True
                        End If
                    Else
                        If TmpSTR < TmpNumADD Then
                            SwapFlagEXIST = True
                        End If
                    End If

                    ' Swaps the original elements, not the compared keys.
                    If SwapFlagEXIST Then
                        Q = Arr(lnF)
                        Arr(lnF) = Arr(TmpStep)
                        Arr(TmpStep) = Q
                    End If
                Next TmpStep
            Next lnF
        Catch ex As Exception
            Global.AppContext.AppContext.ReportError()
        End Try
    End Sub

    ''' <summary>
    ''' Measures the leading run of characters that IsFileOpen accepts in each string. A counter
    ''' stays zero if the first character already fails.
    ''' </summary>
    Private Sub NormalizeSegments(ByRef Topstr As String, ByRef Bottomstr As String)
        Dim byteSTR, Bottombyte, TopDigits, BottomDigits, Difference, colcnt, i As Integer
        Dim TopPart, BottomPart As String
        Try
            byteSTR = Len(Topstr)
            For colcnt = 1 To byteSTR
                If IsFileOpen(Mid(Topstr, colcnt, 1)) Then
                    TopDigits = colcnt
                Else
                    Exit For
                End If
            Next colcnt

            Bottombyte = Len(Bottomstr)
            For i = 1 To Bottombyte
                If IsFileOpen(Mid(Bottomstr, i, 1)) Then
                    BottomDigits = i
                Else
                    Exit For
                End If
            Next i

            ' Difference is the longer run. The shorter run is left-padded with the first
            ' character of GetString(21820), so runs of 2 and 3 give one pad character on Topstr
            ' and a 3-character part from each string.
            Difference = Math.Max(TopDigits, BottomDigits)

            If TopDigits < BottomDigits Then
                Topstr = StrDup(BottomDigits - TopDigits, DirectCast(GetString(21820), String)) & Topstr
            End If
            If TopDigits > BottomDigits Then
                Bottomstr = StrDup(TopDigits - BottomDigits, DirectCast(GetString(21820), String)) & Bottomstr
            End If

            ' The aligned parts are cut off both strings and compared. When they differ, each
            ' remainder gets a prefix from message 22210 or 22204, chosen by which part was
            ' larger. When they are equal nothing is added, and the caller continues on the
            ' remainders.
            TopPart = Mid(Topstr, 1, Difference)
            BottomPart = Mid(Bottomstr, 1, Difference)
            Topstr = Right(Topstr, Len(Topstr) - Difference)
            Bottomstr = Right(Bottomstr, Len(Bottomstr) - Difference)

            If TopPart > BottomPart Then
                Topstr = ResourceProvider.MessageTable.GetMessageString(22210) & Topstr
                Bottomstr = DirectCast(GetString(22204), String) & Bottomstr
            End If
            If TopPart < BottomPart Then
                Topstr = ResourceProvider.MessageTable.GetMessageString(22204) & Topstr
                Bottomstr = ResourceProvider.MessageTable.GetMessageString(22210) & Bottomstr
            End If
        Catch ex As Exception
            Global.AppContext.AppContext.ReportError()
        End Try
    End Sub

    Private Function IsKnownName(ByVal a As String) As Boolean
        Dim allowed As String

        ' Returns True when message string 64190 contains a. If that test throws, RefreshWorkbook
        ' runs and False is returned.
        IsKnownName = False
        allowed = ResourceProvider.MessageTable.GetMessageString(64190)

        Try
            If allowed.Contains(a) Then
                IsKnownName = True
            End If
        Catch ex As Exception
            RefreshWorkbook()
        End Try
    End Function

    ''' <summary>
    ''' Returns an empty list for Nothing, and after an error it returns the areas collected so far.
    ''' </summary>
    Public Function GetAreaBounds(ByRef sel As Excel.Range) As List(Of AreaBounds)
        Dim SelectRanges As New List(Of AreaBounds)
        Dim Q As AreaBounds : Q = New AreaBounds
        Try
            If sel Is Nothing Then Return SelectRanges

            For Each rng1 As Excel.Range In sel.Areas

                ' Properties are read late-bound by names taken from message strings: Left and Top
                ' from the area's first cell, Right from its last row and Bottom from its last
                ' column, each converted with CInt.
                Q.Left = CInt(CallByName(rng1.Cells(1), ResourceProvider.MessageTable.GetMessageString(43732), CallType.Get))

                Q.Top = CInt(CallByName(rng1.Cells(1), ResourceProvider.MessageTable.GetMessageString(8954), CallType.Get))

                Q.Right = CInt(CallByName(rng1.Rows(rng1.Rows.Count), ResourceProvider.MessageTable.GetMessageString(43732), CallType.Get))

                Q.Bottom = CInt(CallByName(rng1.Columns(rng1.Columns.Count), ResourceProvider.MessageTable.GetMessageString(8954), CallType.Get))

                SelectRanges.Add(Q)

            Next

        Catch ex As Exception
            Global.AppContext.AppContext.ReportError()
        End Try

        Return SelectRanges
    End Function

    ''' <summary>
    ''' Returns True at the first AreaBounds with RowNum between Left and Right and ColNum between
    ''' Top and Bottom, bounds inclusive. Otherwise, and after a reported error, it returns False.
    ''' </summary>
    Public Function ContainsCell(ByRef SelectRangex As List(Of AreaBounds), ByRef RowNum As Integer, ByRef ColNum As Integer) As Boolean
        ContainsCell = False

        Try
            For Each SelectRangex1 As AreaBounds In SelectRangex
                If RowNum >= SelectRangex1.Left Then
                    If RowNum <= SelectRangex1.Right Then
                        If ColNum >= SelectRangex1.Top Then
                            If ColNum <= SelectRangex1.Bottom Then
                                Return True
                            End If
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            Global.AppContext.AppContext.ReportError()
        End Try
    End Function

End Module
End Namespace
