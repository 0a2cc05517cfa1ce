Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class KeyColumnMergeForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Key1 is a column in the second sheet and Key2 a column in the first. The second sheet's
        ''' columns go on the left of the result and the first sheet's on the right. JoinType 2 or 4
        ''' keeps unmatched second-sheet rows, 3 or 4 keeps unmatched first-sheet rows, and any
        ''' other value keeps only matched keys.
        ''' </summary>
        Public Sub 按共同列合并两表(Key1 As Integer, Key2 As Integer, JoinType As Integer)
            Dim secondHasDuplicates As Boolean = False
            Dim firstHasDuplicates As Boolean = False
            Dim keyText As String
            Try
                Dim excelApp As Excel.Application = ExcelExport.AddinGlobals.ExcelApp
                keyText = ""
                ' startRow is the first data row. Rows above it are copied as headers and are not
                ' matched.
                Dim startRow As Integer = CInt(GetCountUpDown(Me).Value)
                ProgressBar1.Visible = True
                ' Seven steps, matching the seven increments below.
                ProgressBar1.Maximum = 7
                ProgressBar1.Value = 0
                ProgressBar1.Value += 1
                Application.DoEvents()

                Dim secondLastRow As Integer = Validation.ExcelHelper.LastRow(_secondWorksheet, 0)
                Dim secondLastColumn As Integer = GetSheetIndex(_secondWorksheet)
                If secondLastRow - startRow < 0 Then
                    MsgBox(ResourceStrings.StringTable.GetString(12002), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    ' Screen updating is turned back on before the form closes on this early exit.
                    excelApp.ScreenUpdating = True
                    Me.Close()
                    Exit Sub
                End If

                Dim secondValues As Object(,) = Nothing
                Try
                    ' Range.Value on a block returns a 1-based array, so secondValues(i, c) is
                    ' sheet row i, column c, and the loops below can index it by sheet row.
                    secondValues = CType(_secondWorksheet.Range(_secondWorksheet.Cells(1, 1), _secondWorksheet.Cells(secondLastRow, secondLastColumn)).Value, Object(,))
                Catch ex As Exception
                    If Err.Number = 6 Then
                        MsgBox(ResourceStrings.StringTable.GetString(10714) & Validation.ExcelHelper.LoadedValue, MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Else
                        ExcelExport.AddinGlobals.ReportError()
                    End If
                    Exit Sub
                End Try
                TransformCells(secondValues)

                Dim secondKeyRows As New Dictionary(Of String, String)
                For i As Integer = startRow To secondLastRow
                    keyText = CStr(secondValues(i, Key1))
                    If keyText <> "" Then
                        If secondKeyRows.ContainsKey(keyText) Then
                            secondHasDuplicates = True
                            secondKeyRows(keyText) = secondKeyRows(keyText) & ResourceStrings.StringTable.GetString(12048) & i
                        Else
                            secondKeyRows(keyText) = CStr(i)
                        End If
                    End If
                Next

                ProgressBar1.Value += 1
                Application.DoEvents()

                Dim firstLastRow As Integer = Validation.ExcelHelper.LastRow(_firstWorksheet, 0)
                Dim firstLastColumn As Integer = Validation.ExcelHelper.LastColumn(_firstWorksheet)
                If firstLastRow - startRow < 0 Then
                    MsgBox(ResourceStrings.StringTable.GetString(12054), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    excelApp.ScreenUpdating = True
                    Me.Close()
                    Exit Sub
                End If

                Dim firstValues As Object(,) = Nothing
                Try
                    firstValues = CType(_firstWorksheet.Range(_firstWorksheet.Cells(1, 1), _firstWorksheet.Cells(firstLastRow, firstLastColumn)).Value, Object(,))
                Catch ex As Exception
                    If Err.Number = 6 Then
                        MsgBox(ResourceStrings.StringTable.GetString(12100) & Validation.ExcelHelper.LoadedValue, MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Else
                        ExcelExport.AddinGlobals.ReportError()
                    End If
                    Exit Sub
                End Try
                TransformCells(firstValues)

                Dim firstKeyRows As New Dictionary(Of String, String)
                For i As Integer = startRow To firstLastRow
                    keyText = CStr(firstValues(i, Key2))
                    If keyText <> "" Then
                        If Not firstKeyRows.ContainsKey(keyText) Then
                            firstKeyRows(keyText) = CStr(i)
                        Else
                            firstHasDuplicates = True
                            firstKeyRows(keyText) = firstKeyRows(keyText) & ResourceStrings.StringTable.GetString(12048) & i
                        End If
                    End If
                Next

                ' Keys repeated on both sides multiply. For example, 3 rows against 2 rows give 6
                ' result rows. The prompt appears only when both sheets have duplicates, and Yes
                ' aborts.
                If secondHasDuplicates AndAlso firstHasDuplicates Then
                    If MsgBox(ResourceStrings.StringTable.GetString(12108), MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                        Exit Sub
                    End If
                End If

                ProgressBar1.Value += 1
                Application.DoEvents()

                Dim pairs As New List(Of String)
                ' The pair count is capped so that the output starting at startRow stays within
                ' the sheet. For example, with 1048576 rows and startRow 2, at most 1048574 pairs
                ' are built.
                Dim maxCount As Integer = _thirdWorksheet.Rows.Count - startRow
                Dim overflow As Boolean = False
                Dim secondRow As String
                Dim firstRow As String

                For Each key As String In secondKeyRows.Keys
                    If firstKeyRows.Keys.Contains(key) Then
                        For Each secondRow In secondKeyRows(key).Split(","c)
                            For Each firstRow In firstKeyRows(key).Split(","c)
                                If pairs.Count <= maxCount - 1 Then
                                    pairs.Add(secondRow & ResourceStrings.StringTable.GetString(12048) & firstRow)
                                Else
                                    overflow = True
                                    Exit For
                                End If
                            Next
                        Next
                    ElseIf JoinType = 2 OrElse JoinType = 4 Then
                        For Each secondRow In secondKeyRows(key).Split(","c)
                            If pairs.Count <= maxCount - 1 Then
                                pairs.Add(secondRow & ResourceStrings.StringTable.GetString(12048))
                            Else
                                overflow = True
                                Exit For
                            End If
                        Next
                    End If
                    If overflow Then Exit For
                Next

                ProgressBar1.Value += 1
                Application.DoEvents()

                If JoinType = 3 OrElse JoinType = 4 Then
                    For Each key As String In firstKeyRows.Keys
                        If Not secondKeyRows.Keys.Contains(key) Then
                            For Each firstRow In firstKeyRows(key).Split(","c)
                                If pairs.Count <= maxCount - 1 Then
                                    pairs.Add(ResourceStrings.StringTable.GetString(12048) & firstRow)
                                Else
                                    overflow = True
                                    Exit For
                                End If
                            Next
                        End If
                        If overflow Then Exit For
                    Next
                End If

                ' Nothing matched and no unmatched rows were kept, so there is nothing to write.
                If pairs.Count = 0 Then
                    MsgBox(ResourceStrings.StringTable.GetString(12258), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If

                ' Overflow aborts the whole merge instead of writing a truncated result.
                If overflow Then
                    MsgBox(ResourceStrings.StringTable.GetString(12304), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If

                ProgressBar1.Value += 1
                Application.DoEvents()

                ' The array is zero-based. Columns 0 to secondLastColumn - 1 hold second-sheet
                ' values, and the rest hold first-sheet values. Cells left unset are written as
                ' blanks.
                Dim resultValues(pairs.Count - 1, secondLastColumn + firstLastColumn - 1) As Object
                Dim parts(1) As String
                For rowIndex As Integer = 0 To pairs.Count - 1
                    parts = pairs(rowIndex).Split(","c)
                    ' Val of an empty part is 0, so row 0 marks a missing side. Real rows are
                    ' always at least startRow.
                    Dim secondRowIndex As Integer = CInt(Val(parts(0)))
                    Dim firstRowIndex As Integer = CInt(Val(parts(1)))
                    If secondRowIndex <> 0 Then
                        For colIndex As Integer = 0 To secondLastColumn - 1
                            resultValues(rowIndex, colIndex) = secondValues(secondRowIndex, colIndex + 1)
                        Next
                    End If
                    If firstRowIndex <> 0 Then
                        ' The first-sheet block is shifted right by secondLastColumn. For example,
                        ' with 5 second-sheet columns, result column index 5 takes first-sheet
                        ' column 1.
                        For colIndex As Integer = secondLastColumn To secondLastColumn + firstLastColumn - 1
                            resultValues(rowIndex, colIndex) = firstValues(firstRowIndex, colIndex - secondLastColumn + 1)
                        Next
                    End If
                Next

                ProgressBar1.Value += 1
                Application.DoEvents()

                ' Rows 1 to startRow - 1 are treated as headers and are copied as-is from each
                ' sheet, side by side.
                _secondWorksheet.Range(_secondWorksheet.Cells(1, 1), _secondWorksheet.Cells(startRow - 1, secondLastColumn)).Copy(_thirdWorksheet.Range(_thirdWorksheet.Cells(1, 1), _thirdWorksheet.Cells(startRow - 1, secondLastColumn)))
                _firstWorksheet.Range(_firstWorksheet.Cells(1, 1), _firstWorksheet.Cells(startRow - 1, firstLastColumn)).Copy(_thirdWorksheet.Range(_thirdWorksheet.Cells(1, 1 + secondLastColumn), _thirdWorksheet.Cells(startRow - 1, firstLastColumn + secondLastColumn)))

                CallByName(_thirdWorksheet.Cells(1, 1), ResourceStrings.StringTable.GetString(12396), CallType.Method)
                CallByName(_thirdWorksheet.Cells(1, 1), ResourceStrings.StringTable.GetString(12426), CallType.Method, ResourceStrings.StringTable.GetString(12450) & FirstColumnBox.Text)
                CallByName(_thirdWorksheet.Cells(1, secondLastColumn + 1), ResourceStrings.StringTable.GetString(12396), CallType.Method)
                CallByName(_thirdWorksheet.Cells(1, secondLastColumn + 1), ResourceStrings.StringTable.GetString(12426), CallType.Method, ResourceStrings.StringTable.GetString(11078) & GetSecondColumnBox(Me).Text)

                ' A column property read from each source column is set on the matching result
                ' column, with the same offset as the values.
                For colIndex As Integer = 1 To secondLastColumn
                    CallByName(_thirdWorksheet.Columns(colIndex), ResourceStrings.StringTable.GetString(12460), CallType.Let, CallByName(_secondWorksheet.Columns(colIndex), ResourceStrings.StringTable.GetString(12460), CallType.Get))
                Next
                For colIndex As Integer = 1 To firstLastColumn
                    CallByName(_thirdWorksheet.Columns(secondLastColumn + colIndex), ResourceStrings.StringTable.GetString(12460), CallType.Let, CallByName(_firstWorksheet.Columns(colIndex), ResourceStrings.StringTable.GetString(12460), CallType.Get))
                Next
                For rowNumber As Integer = 1 To startRow - 1
                    CallByName(_thirdWorksheet.Rows(rowNumber), ResourceStrings.StringTable.GetString(12486), CallType.Let, CallByName(_secondWorksheet.Rows(rowNumber), ResourceStrings.StringTable.GetString(12486), CallType.Get))
                Next
                ' The address spans startRow through startRow + pairs.Count - 1. For example,
                ' startRow 2 with 10 pairs covers rows 2 to 11. All of these rows take the
                ' property of the second sheet's first data row.
                CallByName(_thirdWorksheet.Rows(startRow & ResourceStrings.StringTable.GetString(8970) & (pairs.Count + (startRow - 2 + 1))), ResourceStrings.StringTable.GetString(12486), CallType.Let, CallByName(_secondWorksheet.Rows(startRow), ResourceStrings.StringTable.GetString(12486), CallType.Get))

                ' Only the first data row's formats from each sheet are pasted over every result
                ' row, so per-row formatting in the sources is not carried over.
                _secondWorksheet.Range(_secondWorksheet.Cells(startRow, 1), _secondWorksheet.Cells(startRow, secondLastColumn)).Copy()
                _thirdWorksheet.Range(_thirdWorksheet.Cells(startRow, 1), _thirdWorksheet.Cells(pairs.Count + (startRow - 2 + 1), secondLastColumn)).PasteSpecial(Excel.XlPasteType.xlPasteFormats, Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                _firstWorksheet.Range(_firstWorksheet.Cells(startRow, 1), _firstWorksheet.Cells(startRow, firstLastColumn)).Copy()
                _thirdWorksheet.Range(_thirdWorksheet.Cells(startRow, secondLastColumn + 1), _thirdWorksheet.Cells(pairs.Count + (startRow - 2 + 1), secondLastColumn + firstLastColumn)).PasteSpecial(Excel.XlPasteType.xlPasteFormats, Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                ' Clears the copy mode left by the two Copy calls.
                excelApp.CutCopyMode = False

                ProgressBar1.Value += 1
                Application.DoEvents()

                ' The target block has exactly the array's dimensions: pairs.Count rows by
                ' secondLastColumn + firstLastColumn columns.
                _thirdWorksheet.Range(_thirdWorksheet.Cells(startRow, 1), _thirdWorksheet.Cells(pairs.Count + (startRow - 2 + 1), secondLastColumn + firstLastColumn)).Value = resultValues
                CType(_thirdWorksheet, Excel._Worksheet).Activate()
                excelApp.ActiveWindow.DisplayGridlines = False
                excelApp = Nothing
            Catch ex As Exception
                RunStartup()
            End Try
        End Sub
    End Class
End Namespace
