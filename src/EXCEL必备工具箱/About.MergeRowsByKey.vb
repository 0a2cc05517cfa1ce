' Reads keys from the first column of the active sheet's data rows, marks later repeats of a key
' whose column-5 date is after a user-entered cutoff, and marks pairs of rows whose keys differ by
' a numeric step of one or two, match in column 2 and differ in column 4. A first pass builds a
' key-to-first-row dictionary that the second pass uses for its partner lookups. Both passes add
' to one shared range and to the counters. Every data row is then hidden, the gathered rows are
' shown again, and the counts are reported.
Imports Microsoft.Office.Interop
Imports ExcelExport

Namespace EXCEL必备工具箱
    Partial Public Class About
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Steps run in a fixed order: guards, cutoff entry, clearing, repeat pass, pair pass,
        ''' hiding and revealing, then the report; every guard exits before the sheet is changed.
        ''' </summary>
        Private Sub MergeRowsByKey()
            Dim sht As Excel.Worksheet
            Dim hiddenCount As Integer
            Dim pairCount As Integer
            Dim ws As Excel.Worksheet
            Dim lastRow As Integer
            Dim startDate As Date
            Dim data(,) As Object
            Dim dic As Dictionary(Of String, Integer)
            Dim seq As Decimal
            Dim seqText As String
            Dim prevKey As String
            Dim nextKey As String
            Dim row As Integer
            Dim prevRow As Integer
            Dim nextRow As Integer
            Dim monthStart As Date
            Dim key As String
            Dim i As Integer
            Dim rng As Excel.Range
            Try
                ' With no open workbook there is no active sheet to read, so the method stops with
                ' a message.
                If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                    MsgBox(StringResources.GetString(676094), MsgBoxStyle.Information, StringResources.GetString(380))
                    Exit Sub
                End If
                sht = AddinGlobals.ExcelApp.ActiveSheet
                hiddenCount = 0
                pairCount = 0
                ' rng starts empty and grows through Union; the checks below choose between a
                ' first assignment and Union on this basis.
                rng = Nothing
                ws = sht

                ' Each of these four guards reads one fixed cell and stops with its own message
                ' only when both comparisons hold.
                If Convert.ToString(ws.Range(StringResources.GetString(103218)).Value) = StringResources.GetString(10292) AndAlso ws.Range(StringResources.GetString(103218)).Value = StringResources.GetString(676146) Then
                    MsgBox(StringResources.GetString(676168), MsgBoxStyle.Information, StringResources.GetString(380))
                    Exit Sub
                End If
                If Convert.ToString(ws.Range(StringResources.GetString(32484)).Value) = StringResources.GetString(10292) AndAlso ws.Range(StringResources.GetString(32484)).Value = StringResources.GetString(676274) Then
                    MsgBox(StringResources.GetString(676286), MsgBoxStyle.Information, StringResources.GetString(380))
                    Exit Sub
                End If
                If Convert.ToString(ws.Range(StringResources.GetString(32508)).Value) = StringResources.GetString(10292) AndAlso ws.Range(StringResources.GetString(32508)).Value = StringResources.GetString(676382) Then
                    MsgBox(StringResources.GetString(676392), MsgBoxStyle.Information, StringResources.GetString(380))
                    Exit Sub
                End If
                If Convert.ToString(ws.Range(StringResources.GetString(32524)).Value) = StringResources.GetString(10292) AndAlso ws.Range(StringResources.GetString(32524)).Value = StringResources.GetString(676486) Then
                    MsgBox(StringResources.GetString(676498), MsgBoxStyle.Information, StringResources.GetString(380))
                    Exit Sub
                End If

                ' The last row is measured on column 8; below 5 the method stops, so both passes
                ' always have rows to scan.
                lastRow = Validation.ExcelHelper.GetLastRow(sht, 8)
                If lastRow < 5 Then
                    MsgBox(StringResources.GetString(676594), MsgBoxStyle.Information, StringResources.GetString(380))
                    Exit Sub
                End If

                ' The form closes here, before the date prompt, so a cancelled prompt still leaves
                ' it closed; execution continues after Close.
                Me.Close()
                startDate = Today
                ' Default cutoff example: on 15 March, monthStart becomes 1 March, then 1
                ' February, and startDate becomes 31 January.
                monthStart = New Date(Today.Year, Today.Month, 1)
                monthStart = monthStart.AddMonths(-1)
                startDate = monthStart.AddDays(-1)
                ' CDate throws on empty or unparsable input, which reaches the Catch while data is
                ' still Nothing.
                startDate = CDate(InputBox(StringResources.GetString(676638), StringResources.GetString(380), startDate.Year & StringResources.GetString(12594) & startDate.Month & StringResources.GetString(12594) & startDate.Day))

                ' Colours on every data row are cleared before any row is marked below.
                CallByName(CallByName(ws.Rows(StringResources.GetString(676692) & lastRow), StringResources.GetString(17038), CallType.Get), StringResources.GetString(17058), CallType.Let, Excel.Constants.xlNone)
                ' A multi-cell range returns a 1-based two-dimensional array, so data(i, 1)
                ' belongs to sheet row i + 1, which is why every sheet reference below adds one.
                data = ws.Range(StringResources.GetString(676680) & lastRow).Value
                dic = New Dictionary(Of String, Integer)
                For i = 1 To lastRow - 1
                    If data(i, 1) IsNot Nothing Then
                        ' Only the first occurrence of a key records its row, so the pair pass
                        ' always works with the earliest row of each key.
                        If Not dic.Keys.Contains(CStr(data(i, 1))) Then
                            dic(CStr(data(i, 1))) = i + 1
                        ElseIf CDate(CallByName(ws.Cells(i + 1, 5), StringResources.GetString(21678), CallType.Get)) > startDate Then
                            CallByName(CallByName(ws.Rows(i + 1), StringResources.GetString(17038), CallType.Get), StringResources.GetString(107626), CallType.Let, 65535)
                            If rng IsNot Nothing Then
                                rng = AddinGlobals.ExcelApp.Union(rng, ws.Rows(i + 1))
                            Else
                                rng = ws.Rows(i + 1)
                            End If
                            ' This counts marked repeats rather than distinct keys; a key
                            ' appearing three times with recent dates adds two.
                            hiddenCount = hiddenCount + 1
                        End If
                    End If
                Next

                seq = 0
                seqText = ""
                prevKey = ""
                nextKey = ""
                row = 0
                prevRow = 0
                nextRow = 0
                For Each key In dic.Keys
                    ' Keys with the separator after the first character are split on "+"; a second
                    ' piece of 3 gives prevKey ending in 4 and nextKey ending in 5, both rebuilt
                    ' with the same first piece.
                    If InStr(key, StringResources.GetString(52404)) > 1 Then
                        seq = Val(key.Split("+"c)(1))
                        prevKey = key.Split("+"c)(0) & StringResources.GetString(52404) & CStr(seq + 1)
                        nextKey = key.Split("+"c)(0) & StringResources.GetString(52404) & CStr(seq + 2)
                    Else
                        ' Otherwise the key is read as a number, with a leading separator stripped
                        ' first; 7 gives the separator followed by 8 and by 9. CDec throws on
                        ' non-numeric text and the Catch shows that error.
                        If InStr(key, StringResources.GetString(52404)) = 1 Then
                            seqText = Strings.Right(key, Len(key) - 1)
                        Else
                            seqText = key
                        End If
                        seq = CDec(seqText)
                        prevKey = StringResources.GetString(52404) & CStr(seq + 1)
                        nextKey = StringResources.GetString(52404) & CStr(seq + 2)
                    End If

                    ' row is the earliest sheet row for the current key, taken from the first
                    ' pass.
                    row = dic(key)
                    If dic.Keys.Contains(prevKey) Then
                        prevRow = dic(prevKey)
                        ' A partner counts only when column-2 text is equal and column-4 text
                        ' differs between the two rows.
                        If CStr(CallByName(ws.Cells(row, 2), StringResources.GetString(21678), CallType.Get)) = CStr(CallByName(ws.Cells(prevRow, 2), StringResources.GetString(21678), CallType.Get)) AndAlso CStr(CallByName(ws.Cells(row, 4), StringResources.GetString(21678), CallType.Get)) <> CStr(CallByName(ws.Cells(prevRow, 4), StringResources.GetString(21678), CallType.Get)) Then
                            ' Either row's date after the cutoff is enough; both are read with
                            ' CDate, so a non-date cell stops the run.
                            If CDate(CallByName(ws.Cells(row, 5), StringResources.GetString(21678), CallType.Get)) > startDate OrElse CDate(CallByName(ws.Cells(prevRow, 5), StringResources.GetString(21678), CallType.Get)) > startDate Then
                                ' Pair rows get 10092288, a different value from the 65535 used
                                ' for repeats, so the two kinds of marks stay apart.
                                CallByName(CallByName(ws.Rows(row), StringResources.GetString(17038), CallType.Get), StringResources.GetString(107626), CallType.Let, 10092288)
                                CallByName(CallByName(ws.Rows(prevRow), StringResources.GetString(17038), CallType.Get), StringResources.GetString(107626), CallType.Let, 10092288)
                                If rng IsNot Nothing Then
                                    rng = AddinGlobals.ExcelApp.Union(rng, ws.Rows(row))
                                Else
                                    rng = ws.Rows(row)
                                End If
                                If rng Is Nothing Then
                                    rng = ws.Rows(prevRow)
                                Else
                                    rng = AddinGlobals.ExcelApp.Union(rng, ws.Rows(prevRow))
                                End If
                                ' One is added for each partner found, so a key with partners at
                                ' both steps adds two.
                                pairCount = pairCount + 1
                            End If
                        End If
                    End If

                    ' Same test as above, for the key two steps on.
                    If dic.Keys.Contains(nextKey) Then
                        nextRow = dic(nextKey)
                        If CStr(CallByName(ws.Cells(row, 2), StringResources.GetString(21678), CallType.Get)) = CStr(CallByName(ws.Cells(nextRow, 2), StringResources.GetString(21678), CallType.Get)) AndAlso CStr(CallByName(ws.Cells(row, 4), StringResources.GetString(21678), CallType.Get)) <> CStr(CallByName(ws.Cells(nextRow, 4), StringResources.GetString(21678), CallType.Get)) Then
                            If CDate(CallByName(ws.Cells(row, 5), StringResources.GetString(21678), CallType.Get)) > startDate OrElse CDate(CallByName(ws.Cells(nextRow, 5), StringResources.GetString(21678), CallType.Get)) > startDate Then
                                CallByName(CallByName(ws.Rows(row), StringResources.GetString(17038), CallType.Get), StringResources.GetString(107626), CallType.Let, 10092288)
                                CallByName(CallByName(ws.Rows(nextRow), StringResources.GetString(17038), CallType.Get), StringResources.GetString(107626), CallType.Let, 10092288)
                                If rng IsNot Nothing Then
                                    rng = AddinGlobals.ExcelApp.Union(rng, ws.Rows(row))
                                Else
                                    rng = ws.Rows(row)
                                End If
                                If rng Is Nothing Then
                                    rng = ws.Rows(nextRow)
                                Else
                                    rng = AddinGlobals.ExcelApp.Union(rng, ws.Rows(nextRow))
                                End If
                                pairCount = pairCount + 1
                            End If
                        End If
                    End If
                Next

                ' This blanket setting covers every data row. The rows gathered in rng are
                ' unhidden afterwards, so this line must stay before that step.
                CallByName(ws.Rows(StringResources.GetString(676692) & lastRow), StringResources.GetString(38530), CallType.Let, True)
                ' ws is released before the reveal; rng still refers to the sheet's rows.
                ws = Nothing
                If rng IsNot Nothing Then
                    ' Only rows in rng are shown again, so the sheet ends displaying just the
                    ' marked repeats and pairs, and the message box lists their address.
                    rng.EntireRow.Hidden = False
                    MsgBox(rng.Address)
                End If
                ' The split below row 1 with frozen panes keeps row 1 in view while the marked
                ' rows are scrolled.
                AddinGlobals.ExcelApp.ActiveWindow.SplitRow = 1
                SetFreezePanes(AddinGlobals.ExcelApp.ActiveWindow, True)
                Me.Close()
                ' The template receives the repeat count first and the pair count second.
                MsgBox(String.Format(StringResources.GetString(676700), hiddenCount, pairCount), MsgBoxStyle.Information, StringResources.GetString(380))
            Catch ex As Exception
                ' Every error ends here. Errors after the data is read are shown to the user; a
                ' cancelled or unparsable date entry (CDate above) ends with no message.
                If data IsNot Nothing Then
                    MsgBox(ex.Message, MsgBoxStyle.Critical, StringResources.GetString(380))
                End If
                ' Excel's state is restored only on this error path, after any message has been
                ' shown.
                AddinGlobals.RestoreExcelState()
            End Try
        End Sub

    End Class
End Namespace
