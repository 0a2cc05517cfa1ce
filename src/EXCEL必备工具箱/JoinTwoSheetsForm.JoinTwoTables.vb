Imports Microsoft.Office.Interop

Namespace EXCEL必备工具箱
    Partial Public Class JoinTwoSheetsForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Joins firstSheet and secondSheet on their key columns. Matched rows are always output.
        ''' Modes 2 and 4 also keep unmatched first-sheet rows, and modes 3 and 4 also keep
        ''' unmatched second-sheet rows.
        ''' </summary>
        Public Sub 按共同列合并两表()
            Dim 信息窗口 As New 进度
            Dim firstHasDuplicates As Boolean = False
            Dim secondHasDuplicates As Boolean = False
            Try
                Dim app As Excel.Application = ExcelExport.AddinGlobals.ExcelApp
                Dim workbook As Excel.Workbook = app.ActiveWorkbook
                Dim key As String = ""
                Dim startRow As Integer = CInt(NumericUpDown1.Value)
                Me.Hide()
                信息窗口.ProgressBar1.Visible = True
                信息窗口.ProgressBar1.Maximum = 7
                信息窗口.ProgressBar1.Value = 0
                信息窗口.ProgressBar1.Value += 1
                信息窗口.TopMost = True
                信息窗口.Show()
                信息窗口.TopMost = False
                ' DoEvents lets the progress window repaint during the synchronous work. The
                ' Maximum of 7 equals the number of increments, and a Value above Maximum throws.
                Application.DoEvents()

                Dim firstLastRow As Integer = Validation.ExcelHelper.GetLastRow(firstSheet, 0)
                Dim firstLastColumn As Integer = Validation.ExcelHelper.GetLastColumn(firstSheet)
                ' If startRow lies below the last used row, there are no data rows to join.
                If firstLastRow - startRow < 0 Then
                    信息窗口.Close()
                    MsgBox(StringResources.GetString(12002), MsgBoxStyle.Information, StringResources.GetString(380))
                    app.ScreenUpdating = True
                    Me.Show()
                    Exit Sub
                End If

                Dim firstData As Object(,) = Nothing
                Try
                    firstData = firstSheet.Range(firstSheet.Cells(1, 1), firstSheet.Cells(firstLastRow, firstLastColumn)).Value
                Catch ex As Exception
                    ' Error 6 (Overflow) gets its own message with LoadedValue appended. Every
                    ' other error goes to ReportError.
                    If Err.Number = 6 Then
                        MsgBox(StringResources.GetString(10714) & Validation.ExcelHelper.LoadedValue, MsgBoxStyle.Information, StringResources.GetString(380))
                    Else
                        ExcelExport.AddinGlobals.ReportError()
                    End If
                    信息窗口.Close()
                    Me.Show()
                    Exit Sub
                End Try
                NormalizeValues(firstData)

                Dim firstKeys As New Dictionary(Of String, String)
                For row As Integer = startRow To firstLastRow
                    key = CStr(firstData(row, firstKeyColumn))
                    ' CStr of an empty cell gives "", so rows with a blank key are dropped, even
                    ' in the modes that keep unmatched rows.
                    If key <> "" Then
                        If firstKeys.ContainsKey(key) Then
                            firstHasDuplicates = True
                            ' A repeated key gets its row numbers appended into one string. Every
                            ' later Split uses ",", so this separator has to produce commas.
                            firstKeys(key) = firstKeys(key) & StringResources.GetString(12048) & CStr(row)
                        Else
                            ' The first occurrence of a key stores its row number alone.
                            firstKeys(key) = CStr(row)
                        End If
                    End If
                Next

                信息窗口.ProgressBar1.Value += 1
                信息窗口.TopMost = True
                信息窗口.Show()
                信息窗口.TopMost = False
                Application.DoEvents()

                Dim secondLastRow As Integer = Validation.ExcelHelper.GetLastRow(secondSheet, 0)
                Dim secondLastColumn As Integer = Validation.ExcelHelper.GetLastColumn(secondSheet)
                If secondLastRow - startRow < 0 Then
                    信息窗口.Close()
                    MsgBox(StringResources.GetString(12054), MsgBoxStyle.Information, StringResources.GetString(380))
                    app.ScreenUpdating = True
                    Me.Show()
                    Exit Sub
                End If

                Dim secondData As Object(,) = Nothing
                Try
                    secondData = secondSheet.Range(secondSheet.Cells(1, 1), secondSheet.Cells(secondLastRow, secondLastColumn)).Value
                Catch ex As Exception
                    If Err.Number = 6 Then
                        MsgBox(StringResources.GetString(12100) & Validation.ExcelHelper.LoadedValue, MsgBoxStyle.Information, StringResources.GetString(380))
                    Else
                        ExcelExport.AddinGlobals.ReportError()
                    End If
                    信息窗口.Close()
                    Me.Show()
                    Exit Sub
                End Try
                NormalizeValues(secondData)

                Dim secondKeys As New Dictionary(Of String, String)
                For row As Integer = startRow To secondLastRow
                    key = CStr(secondData(row, secondKeyColumn))
                    If key <> "" Then
                        If secondKeys.ContainsKey(key) Then
                            secondHasDuplicates = True
                            secondKeys(key) = secondKeys(key) & StringResources.GetString(12048) & CStr(row)
                        Else
                            secondKeys(key) = CStr(row)
                        End If
                    End If
                Next

                ' Duplicates on both sides produce a cross product. For example, 3 first rows and
                ' 4 second rows with the same key give 12 result rows. Answering Yes cancels the
                ' whole join.
                If firstHasDuplicates AndAlso secondHasDuplicates Then
                    If MsgBox(StringResources.GetString(12108), MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                        信息窗口.Close()
                        Exit Sub
                    End If
                End If

                信息窗口.ProgressBar1.Value += 1
                信息窗口.TopMost = True
                信息窗口.Show()
                信息窗口.TopMost = False
                Application.DoEvents()

                Dim resultPairs As New List(Of String)
                ' Caps the number of pairs so that rows from startRow onward fit on the result
                ' sheet. For example, with 1,048,576 rows and startRow 2, at most 1,048,574 pairs
                ' are kept.
                Dim maxRows As Integer = resultSheet.Rows.Count - startRow
                Dim overflow As Boolean = False
                Dim firstRow As String
                Dim secondRow As String

                For Each firstKey As String In firstKeys.Keys
                    If secondKeys.Keys.Contains(firstKey) Then
                        For Each firstRow In firstKeys(firstKey).Split(","c)
                            Dim secondRows As String() = secondKeys(firstKey).Split(","c)
                            For Each secondRow In secondRows
                                If resultPairs.Count <= maxRows - 1 Then
                                    resultPairs.Add(firstRow & StringResources.GetString(12048) & secondRow)
                                Else
                                    overflow = True
                                    ' Exit For leaves only the innermost loop. The outer loops
                                    ' keep hitting the cap until the check after each key ends the
                                    ' key loop.
                                    Exit For
                                End If
                            Next
                        Next
                    ElseIf mergeMode = 2 OrElse mergeMode = 4 Then
                        ' An unmatched first-sheet row is stored with an empty second part.
                        For Each firstRow In firstKeys(firstKey).Split(","c)
                            If resultPairs.Count <= maxRows - 1 Then
                                resultPairs.Add(firstRow & StringResources.GetString(12048))
                            Else
                                overflow = True
                                Exit For
                            End If
                        Next
                    End If
                    If overflow Then Exit For
                Next

                信息窗口.ProgressBar1.Value += 1
                信息窗口.TopMost = True
                信息窗口.Show()
                信息窗口.TopMost = False
                Application.DoEvents()

                If mergeMode = 3 OrElse mergeMode = 4 Then
                    For Each secondKey As String In secondKeys.Keys
                        ' Unmatched second-sheet rows are appended after every first-sheet entry
                        ' and have an empty first part.
                        If Not firstKeys.Keys.Contains(secondKey) Then
                            For Each secondRow In secondKeys(secondKey).Split(","c)
                                If resultPairs.Count <= maxRows - 1 Then
                                    resultPairs.Add(StringResources.GetString(12048) & secondRow)
                                Else
                                    overflow = True
                                    Exit For
                                End If
                            Next
                        End If
                        If overflow Then Exit For
                    Next
                End If

                If resultPairs.Count = 0 Then
                    信息窗口.Close()
                    MsgBox(StringResources.GetString(12258), MsgBoxStyle.Information, StringResources.GetString(380))
                    Exit Sub
                End If

                ' An overflow aborts before anything is written, so partial results never reach
                ' the sheet.
                If overflow Then
                    信息窗口.Close()
                    MsgBox(StringResources.GetString(12304), MsgBoxStyle.Information, StringResources.GetString(380))
                    Exit Sub
                End If

                信息窗口.ProgressBar1.Value += 1
                信息窗口.TopMost = True
                信息窗口.Show()
                信息窗口.TopMost = False
                Application.DoEvents()

                ' The result array is zero-based. It holds the first sheet's columns, followed by
                ' the second sheet's columns shifted right by firstLastColumn.
                Dim resultData(resultPairs.Count - 1, firstLastColumn + secondLastColumn - 1) As Object
                Dim parts(1) As String
                For pairIndex As Integer = 0 To resultPairs.Count - 1
                    parts = resultPairs(pairIndex).Split(","c)
                    ' Val of an empty part is 0. Row 0 never exists in the 1-based Range.Value
                    ' array, so 0 means "no row on this side" and that half stays empty. For
                    ' example, "5," fills only the first half from row 5, and ",7" fills only the
                    ' second half from row 7.
                    Dim firstIndex As Integer = CInt(Val(parts(0)))
                    Dim secondIndex As Integer = CInt(Val(parts(1)))
                    If firstIndex <> 0 Then
                        For column As Integer = 0 To firstLastColumn - 1
                            resultData(pairIndex, column) = firstData(firstIndex, column + 1)
                        Next
                    End If
                    If secondIndex <> 0 Then
                        For column As Integer = firstLastColumn To firstLastColumn + secondLastColumn - 1
                            resultData(pairIndex, column) = secondData(secondIndex, column - firstLastColumn + 1)
                        Next
                    End If
                Next

                信息窗口.ProgressBar1.Value += 1
                信息窗口.TopMost = True
                信息窗口.Show()
                信息窗口.TopMost = False
                Application.DoEvents()

                ' Rows 1 to startRow-1 of both sheets are copied side by side as the result
                ' header.
                firstSheet.Range(firstSheet.Cells(1, 1), firstSheet.Cells(startRow - 1, firstLastColumn)).Copy(resultSheet.Range(resultSheet.Cells(1, 1), resultSheet.Cells(startRow - 1, firstLastColumn)))
                secondSheet.Range(secondSheet.Cells(1, 1), secondSheet.Cells(startRow - 1, secondLastColumn)).Copy(resultSheet.Range(resultSheet.Cells(1, 1 + firstLastColumn), resultSheet.Cells(startRow - 1, secondLastColumn + firstLastColumn)))
                CallByName(resultSheet.Cells(1, 1), StringResources.GetString(12396), CallType.Method)
                CallByName(resultSheet.Cells(1, 1), StringResources.GetString(12426), CallType.Method, StringResources.GetString(12450) & FirstComboBox.Text)
                CallByName(resultSheet.Cells(1, firstLastColumn + 1), StringResources.GetString(12396), CallType.Method)
                CallByName(resultSheet.Cells(1, firstLastColumn + 1), StringResources.GetString(12426), CallType.Method, StringResources.GetString(11078) & SecondComboBox.Text)

                For column As Integer = 1 To firstLastColumn
                    ' Each named column property is read from the source column and written to the
                    ' matching result column. Second-sheet columns are offset by firstLastColumn.
                    CallByName(resultSheet.Columns(column), StringResources.GetString(12460), CallType.Let, CallByName(firstSheet.Columns(column), StringResources.GetString(12460), CallType.Get))
                Next
                For column As Integer = 1 To secondLastColumn
                    CallByName(resultSheet.Columns(firstLastColumn + column), StringResources.GetString(12460), CallType.Let, CallByName(secondSheet.Columns(column), StringResources.GetString(12460), CallType.Get))
                Next
                For row As Integer = 1 To startRow - 1
                    CallByName(resultSheet.Rows(row), StringResources.GetString(12486), CallType.Let, CallByName(firstSheet.Rows(row), StringResources.GetString(12486), CallType.Get))
                Next
                ' The row range runs from startRow to startRow + pairs - 1. For example, startRow
                ' 3 with 10 pairs gives rows 3 through 12. Every data row takes its value from
                ' firstSheet's startRow row.
                CallByName(resultSheet.Rows(startRow & StringResources.GetString(8970) & (resultPairs.Count + (startRow - 2 + 1))), StringResources.GetString(12486), CallType.Let, CallByName(firstSheet.Rows(startRow), StringResources.GetString(12486), CallType.Get))

                ' Only the formats of the first data row of each sheet are pasted over all result
                ' rows.
                firstSheet.Range(firstSheet.Cells(startRow, 1), firstSheet.Cells(startRow, firstLastColumn)).Copy()
                resultSheet.Range(resultSheet.Cells(startRow, 1), resultSheet.Cells(resultPairs.Count + (startRow - 2 + 1), firstLastColumn)).PasteSpecial(Excel.XlPasteType.xlPasteFormats, Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                secondSheet.Range(secondSheet.Cells(startRow, 1), secondSheet.Cells(startRow, secondLastColumn)).Copy()
                resultSheet.Range(resultSheet.Cells(startRow, firstLastColumn + 1), resultSheet.Cells(resultPairs.Count + (startRow - 2 + 1), firstLastColumn + secondLastColumn)).PasteSpecial(Excel.XlPasteType.xlPasteFormats, Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                ' Ends copy mode after the two PasteSpecial calls.
                app.CutCopyMode = False

                信息窗口.ProgressBar1.Value += 1
                信息窗口.TopMost = True
                信息窗口.Show()
                信息窗口.TopMost = False
                Application.DoEvents()

                ' The target range is exactly resultPairs.Count rows by the combined column count,
                ' which matches resultData's bounds.
                resultSheet.Range(resultSheet.Cells(startRow, 1), resultSheet.Cells(resultPairs.Count + (startRow - 2 + 1), firstLastColumn + secondLastColumn)).Value = resultData
                ActivateSheet(resultSheet)
                AddinGlobals.SetDisplayGridlines(app.ActiveWindow, False)
                信息窗口.Close()
                app = Nothing
            Catch ex As Exception
                ' Closes the progress window on any failure so it does not stay open.
                If 信息窗口 IsNot Nothing Then
                    信息窗口.Close()
                End If
                ExcelExport.AddinGlobals.ReportError()
            End Try
        End Sub

    End Class
End Namespace
