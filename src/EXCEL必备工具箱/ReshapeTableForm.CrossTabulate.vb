Imports Microsoft.Office.Interop

Namespace EXCEL必备工具箱
Partial Public Class ReshapeTableForm
    Inherits Form

    Private Sub RunSheetExport(a As Object, b As EventArgs)
        Dim sht As Excel.Worksheet
        Dim rowCount, colCount, titleCol As Integer
        Dim ignoreDup, isSum As Boolean
        Dim srcArr As Object(,)
        Dim dicTitle As Dictionary(Of String, Integer) '列标题
        Dim lstRows As List(Of Integer)
        Dim titleName As String
        Dim dicKey As Dictionary(Of String, Integer) '行关键字
        Dim keyText As String
        Dim emptyKey As String
        Dim iRow, iCol, colTotal As Integer
        Dim resultArr, outArr As Object(,)
        Dim inputResult As Object
        Dim rngTarget As Excel.Range
        Dim titleValue As Object
        Dim oldText As String
        Dim found As Boolean
        Dim headObj As Object
        Dim firstCell, sumCell As Excel.Range
        Dim cellValue As Object
        Dim ignoreCase As Boolean
        Dim sep As String

        Try

            If ExcelExport.AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                MsgBox(ResourceStrings.StringTable.GetString(114442), MsgBoxStyle.Information, GetResourceByIndex(380))
                Exit Sub
            End If

            If _selectionRange Is Nothing Then
                MsgBox(ResourceStrings.StringTable.GetString(114478), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                Exit Sub
            End If

            If _selectionRange.Areas.Count > 1 Then
                ' Only the first area of a multi-area selection is used.
                _selectionRange = _selectionRange.Areas(1)
            End If
            sht = _selectionRange.Parent
            ' Trimming to the used range drops blank rows and columns. The result is Nothing when
            ' there is no overlap.
            _selectionRange = ExcelExport.AddinGlobals.ExcelApp.Intersect(_selectionRange, sht.UsedRange)

            If _selectionRange Is Nothing Then
                MsgBox(ResourceStrings.StringTable.GetString(114516), MsgBoxStyle.Information, GetResourceByIndex(380))
                EW_QYtext.Text = ""
                _selectionRange = Nothing
                Exit Sub
            End If

            ' A header row and at least one data row are required.
            If _selectionRange.Rows.Count < 2 Then
                MsgBox(GetResourceByIndex(114560), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                EW_QYtext.Text = ""
                _selectionRange = Nothing
                Exit Sub
            End If

            ' At least one key column, the title column and the value column are required.
            If _selectionRange.Columns.Count < 3 Then
                MsgBox(ResourceStrings.StringTable.GetString(114606), MsgBoxStyle.Information, GetResourceByIndex(380))
                EW_QYtext.Text = ""
                _selectionRange = Nothing
                Exit Sub
            End If

            rowCount = _selectionRange.Rows.Count
            colCount = _selectionRange.Columns.Count
            ' The last column holds the values and the one before it supplies the new headers; all
            ' columns before that form the row key. With 5 columns, columns 1-3 are keys, 4 gives
            ' headers and 5 gives values.
            titleCol = colCount - 1 '倒数第二列作为新的列标题
            ignoreCase = EW_HlDxx.Checked
            ignoreDup = EW_Hlcf.Enabled AndAlso EW_Hlcf.Checked
            isSum = FirstOptionRadio.Checked
            srcArr = _selectionRange.Value

            '收集列标题
            dicTitle = New Dictionary(Of String, Integer)
            lstRows = New List(Of Integer)
            cellValue = Nothing
            titleName = ""
            For i As Integer = 2 To rowCount
                ' Row 1 is the header and is never read as data.
                cellValue = srcArr(i, titleCol)
                If cellValue IsNot Nothing Then
                    ' Only rows with a non-empty title cell are aggregated later, and their count
                    ' caps the number of result rows.
                    lstRows.Add(i)
                    ' When case is ignored, titles are upper-cased, so the new header shows the
                    ' upper-case spelling.
                    titleName = CStr(IIf(ignoreCase, UCase(CStr(cellValue)), CStr(cellValue)))
                    If Not dicTitle.Keys.Contains(titleName) Then
                        ' Each distinct title gets a 1-based output column after the key columns.
                        ' With titleCol = 4, the first title maps to 4 and is stored at result
                        ' index 3.
                        dicTitle(titleName) = dicTitle.Keys.Count + titleCol
                    End If
                End If
            Next

            If dicTitle.Keys.Count = 0 Then
                MsgBox(GetResourceByIndex(114650), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                Exit Sub
            End If

            dicKey = New Dictionary(Of String, Integer)
            keyText = ""
            sep = ResourceStrings.StringTable.GetString(114720)
            emptyKey = ""
            iRow = 0
            iCol = 0
            For i As Integer = 1 To titleCol - 1
                ' This is what the key text becomes when every key cell is empty; such rows are
                ' skipped.
                emptyKey = emptyKey & sep
            Next

            colTotal = titleCol - 1 + dicTitle.Keys.Count
            ' Row 0 holds headers and each listed source row can add at most one key row, so this
            ' size is an upper bound. Unused rows are dropped before writing.
            resultArr = New Object(lstRows.Count, colTotal - 1) {}

            '写入表头
            For i As Integer = 1 To titleCol - 1
                cellValue = srcArr(1, i)
                If cellValue IsNot Nothing Then
                    cellValue = Validation.ExcelHelper.ReadCellValue(cellValue, True, False)
                    resultArr(0, i - 1) = cellValue
                End If
            Next

            For i As Integer = 0 To dicTitle.Keys.Count - 1
                resultArr(0, titleCol + i - 1) = dicTitle.Keys.ElementAtOrDefault(i)
            Next

            '逐行汇总数据
            For i As Integer = 2 To rowCount
                keyText = ""
                If lstRows.Contains(i) Then
                    For j As Integer = 1 To titleCol - 1
                        cellValue = srcArr(i, j)
                        If cellValue IsNot Nothing Then
                            ' Keys compare the raw text, while the displayed key cells come from
                            ' the first row seen for that key.
                            cellValue = CStr(cellValue)
                        Else
                            cellValue = ""
                        End If
                        keyText = keyText & (cellValue & sep)
                    Next

                    If keyText <> emptyKey Then
                        If dicKey.Keys.Contains(keyText) Then
                            iRow = dicKey(keyText)
                        Else
                            ' Key rows start at 1 because row 0 is the header, and they keep
                            ' first-seen order.
                            iRow = dicKey.Keys.Count + 1
                            dicKey(keyText) = iRow
                            For j As Integer = 1 To titleCol - 1
                                cellValue = srcArr(i, j)
                                If cellValue IsNot Nothing Then
                                    cellValue = Validation.ExcelHelper.ReadCellValue(cellValue, True, False)
                                    resultArr(iRow, j - 1) = cellValue
                                End If
                            Next
                        End If

                        cellValue = srcArr(i, colCount)
                        If cellValue IsNot Nothing Then
                            titleValue = srcArr(i, titleCol)
                            If titleValue IsNot Nothing Then
                                titleName = CStr(IIf(ignoreCase, UCase(CStr(titleValue)), CStr(titleValue)))
                                ' This lookup cannot miss because titles are normalised the same
                                ' way as in the collection pass.
                                iCol = dicTitle(titleName)

                                ' The first value is stored as read; later values are summed or
                                ' joined.
                                If resultArr(iRow, iCol - 1) Is Nothing Then
                                    resultArr(iRow, iCol - 1) = Validation.ExcelHelper.ReadCellValue(cellValue, True, False)
                                ElseIf isSum Then
                                    '求和
                                    Try
                                        ' Both sides must be numeric to add. A non-numeric new
                                        ' value turns the cell into a marker text, and once the
                                        ' accumulated value is non-numeric, later values leave it
                                        ' unchanged.
                                        If IsNumeric(cellValue) AndAlso cellValue.ToString <> ResourceStrings.StringTable.GetString(10292) Then
                                            If IsNumeric(resultArr(iRow, iCol - 1)) AndAlso resultArr(iRow, iCol - 1).ToString <> ResourceStrings.StringTable.GetString(10292) Then
                                                cellValue = resultArr(iRow, iCol - 1) + cellValue
                                                resultArr(iRow, iCol - 1) = Validation.ExcelHelper.ReadCellValue(cellValue, True, False)
                                            End If
                                        Else
                                            resultArr(iRow, iCol - 1) = GetResourceByIndex(114734)
                                        End If
                                    Catch ex1 As Exception
                                        resultArr(iRow, iCol - 1) = GetResourceByIndex(114734)
                                    End Try
                                Else
                                    '文本连接
                                    cellValue = CStr(Validation.ExcelHelper.ReadCellValue(cellValue, False, False))
                                    oldText = CStr(resultArr(iRow, iCol - 1))
                                    ' One trailing character is removed before appending.
                                    If oldText.EndsWith(CStr(GetResourceByIndex(21076))) Then
                                        oldText = Strings.Left(oldText, Len(oldText) - 1)
                                    End If

                                    If ignoreDup Then
                                        If ignoreCase Then
                                            ' With duplicates ignored, a value is appended only if
                                            ' it is neither one of the comma-separated parts nor
                                            ' found wrapped in the joining separator.
                                            If Not UCase(oldText).Split(","c).Contains(CStr(CallByName(cellValue, CStr(GetResourceByIndex(114754)), CallType.Method))) Then
                                                If Not UCase(oldText).Contains(CStr(GetResourceByIndex(12048) & CallByName(cellValue, CStr(GetResourceByIndex(114754)), CallType.Method) & ResourceStrings.StringTable.GetString(12048))) Then
                                                    resultArr(iRow, iCol - 1) = Validation.ExcelHelper.ReadCellValue(oldText & ResourceStrings.StringTable.GetString(12048) & cellValue, True, False)
                                                End If
                                            End If
                                        Else
                                            If Not oldText.Split(","c).Contains(CStr(cellValue)) Then
                                                If Not oldText.Contains(CStr(ResourceStrings.StringTable.GetString(12048) & cellValue & GetResourceByIndex(12048))) Then
                                                    resultArr(iRow, iCol - 1) = Validation.ExcelHelper.ReadCellValue(oldText & CStr(GetResourceByIndex(12048)) & cellValue, True, False)
                                                End If
                                            End If
                                        End If
                                    ElseIf ignoreCase Then
                                        found = False
                                        For Each part As String In oldText.Split(","c)
                                            ' Without duplicate skipping, a case-insensitive match
                                            ' appends the existing part's spelling instead of the
                                            ' new value.
                                            If UCase(part) = CallByName(cellValue, CStr(GetResourceByIndex(114754)), CallType.Method) Then
                                                resultArr(iRow, iCol - 1) = Validation.ExcelHelper.ReadCellValue(oldText & ResourceStrings.StringTable.GetString(12048) & part, True, False)
                                                found = True
                                                Exit For
                                            End If
                                        Next
                                        If Not found Then
                                            resultArr(iRow, iCol - 1) = Validation.ExcelHelper.ReadCellValue(oldText & CStr(GetResourceByIndex(12048)) & cellValue, True, False)
                                        End If
                                    Else
                                        resultArr(iRow, iCol - 1) = Validation.ExcelHelper.ReadCellValue(oldText & ResourceStrings.StringTable.GetString(12048) & cellValue, True, False)
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            Next

            ' Reached when every listed row had an all-empty key.
            If dicKey.Keys.Count = 0 Then
                MsgBox(ResourceStrings.StringTable.GetString(114772), MsgBoxStyle.Information, GetResourceByIndex(380))
                Exit Sub
            End If

            outArr = New Object(dicKey.Keys.Count, colTotal - 1) {}
            ' Array.Copy walks a 2-D array row by row, so this keeps the header plus the used key
            ' rows. For 3 keys and colTotal 5 that is 20 elements.
            Array.Copy(resultArr, outArr, (dicKey.Keys.Count + 1) * colTotal)

            If Not ExcelExport.AddinGlobals.IsInitialized Then
                Me.Hide()
            End If

            '选择存放结果的单元格
            inputResult = ExcelExport.AddinGlobals.ExcelApp.InputBox(ResourceStrings.StringTable.GetString(112458), "", , , , , , 8)
            If inputResult.ToString <> ResourceStrings.StringTable.GetString(8906) Then
                Exit Sub
            End If

            rngTarget = CallByName(inputResult, ResourceStrings.StringTable.GetString(112566), CallType.Get, 1)
            ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = False
            sht = rngTarget.Parent
            SheetExport.ExcelSheetExporter.CheckTargetRange(rngTarget, 0)
            ' Output is one header row plus one row per key, colTotal columns wide.
            rngTarget = rngTarget.Resize(dicKey.Keys.Count + 1, colTotal)
            rngTarget.Value = outArr
            rngTarget.Borders.LineStyle = Excel.XlLineStyle.xlContinuous
            rngTarget.HorizontalAlignment = Excel.Constants.xlCenter
            rngTarget.EntireRow.RowHeight = 20
            headObj = CallByName(rngTarget.Rows(1), ResourceStrings.StringTable.GetString(17038), CallType.Get)
            CallByName(headObj, CStr(GetResourceByIndex(68004)), CallType.Let, 10)
            CallByName(headObj, CStr(GetResourceByIndex(68028)), CallType.Let, 0.4)
            headObj = Nothing

            '添加小计列
            If EW_XJ.Enabled AndAlso EW_XJ.Checked Then
                firstCell = rngTarget.Cells(1)
                ' The subtotal column sits right after the written block.
                sumCell = sht.Cells(firstCell.Row, firstCell.Column + rngTarget.Columns.Count)
                sumCell.Value = GetResourceByIndex(80134)
                sumCell = sumCell.Offset(1, 0)
                ' The formula spans from the first value column to the last one in the same row.
                ' Addresses are relative so that the autofill shifts them row by row.
                sumCell.Formula = GetResourceByIndex(114832) &
                    CallByName(sht.Cells(firstCell.Row + 1, firstCell.Column - 1 + titleCol), ResourceStrings.StringTable.GetString(44612), CallType.Get, False, False) &
                    ResourceStrings.StringTable.GetString(8970) &
                    CallByName(sht.Cells(firstCell.Row + 1, sumCell.Column - 1), CStr(GetResourceByIndex(44612)), CallType.Get, False, False) &
                    GetResourceByIndex(7412)
                ' Fills the remaining key rows below the first formula.
                sumCell.AutoFill(sht.Range(sumCell, sumCell.Offset(dicKey.Keys.Count - 1, 0)), Excel.XlAutoFillType.xlFillDefault)
                Dim fmtRange As Excel.Range = sht.Range(sumCell.Offset(-1, 0), sumCell.Offset(dicKey.Keys.Count - 1, 0))
                ' The subtotal column, header included, copies the formatting of the column to its
                ' left.
                fmtRange.Offset(0, -1).Copy()
                fmtRange.PasteSpecial(Excel.XlPasteType.xlPasteFormats, Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                ' Clears the copy marquee left by the format copy.
                ExcelExport.AddinGlobals.ExcelApp.CutCopyMode = False
            End If

            ' A failure to activate the sheet is ignored because the data is already written.
            Try
                sht.Activate()
            Catch ex2 As Exception
            End Try

            ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
            ShowMessage(ResourceStrings.StringTable.GetString(112596))

        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub
End Class
End Namespace
