Imports Excel = Microsoft.Office.Interop.Excel
Imports System.IO
Imports System.Text
Imports Microsoft.VisualBasic.CompilerServices

Namespace EXCEL必备工具箱
    Partial Public Class CustomSortForm
        Inherits Form

        ''' <summary>
        ''' Sorts the selected rows by each row's position in the reference list, with an optional
        ''' second list as a tie-breaker. Every check that can cancel runs before the sheet is
        ''' changed, so early exits need no cleanup.
        ''' </summary>
        Private Sub MergeButtonClick(sender As Object, args As EventArgs)
            Dim keyHelperColumn As Integer = 0
            Dim rowHelperColumn As Integer = 0
            Dim targetSheet As Excel.Worksheet = Nothing
            Dim collectMatched As Boolean
            Dim matchedKeys As List(Of Object)
            Dim keyColumn As Integer
            Dim targetRange As Excel.Range
            Dim applyTextOption, removeText As Boolean
            Dim sourceRange As Excel.Range
            Dim keyText As String
            Dim sequence As Integer
            Dim cellValue As Object
            Dim secondaryOrder As Dictionary(Of Object, Integer)
            Dim columnSheet As Excel.Worksheet
            Dim columnKeys As Excel.Range
            Dim lastRow As Integer
            Dim sortSheet As Excel.Worksheet
            Dim sortOrder As Integer
            Dim secondSortKey As Excel.Range
            Dim targetWorkbook As Excel.Workbook
            Dim unmatchedText As String
            Dim listFilePath As String
            Dim firstRow, secondKeyColumn As Integer
            Dim sourceSheet As Excel.Worksheet
            Dim firstSortKey As Excel.Range
            Dim sourceOrder As Dictionary(Of Object, Integer)

            Try
                If GetWorkbookCount(ExcelHost.AddinGlobals.ExcelApp.Workbooks) = 0 Then
                    Exit Sub
                End If

                If _selectedRange Is Nothing Then
                    MsgBox(ResourceStrings.StringTable.GetString(183760), vbInformation, GetMessageText(380))
                    Exit Sub
                End If
                If CG_ComboBox1.SelectedIndex < 0 Then
                    MsgBox(ResourceStrings.StringTable.GetString(183790), vbInformation, GetMessageText(380))
                    Exit Sub
                End If
                If _pendingRange Is Nothing Then
                    MsgBox(GetMessageText(183832), vbInformation, GetMessageText(380))
                    Exit Sub
                End If
                If GetRowComboBox(Me).SelectedIndex > 0 Then
                    If CG_ComboBox1.Text = GetRowComboBox(Me).Text Then
                        MsgBox(GetMessageText(183878), vbInformation, GetMessageText(380))
                        Exit Sub
                    End If
                    If _columnRange Is Nothing Then
                        MsgBox(ResourceStrings.StringTable.GetString(183914), vbInformation, ResourceStrings.StringTable.GetString(380))
                        Exit Sub
                    End If
                End If

                collectMatched = chkTS.Checked
                matchedKeys = New List(Of Object)
                keyColumn = GetTextLength(Replace(CG_ComboBox1.Text, ResourceStrings.StringTable.GetString(10820), ""))
                secondKeyColumn = 0
                If GetRowComboBox(Me).SelectedIndex > 0 Then
                    secondKeyColumn = GetTextLength(Replace(GetRowComboBox(Me).Text, GetMessageText(10820), ""))
                End If
                If CG_CheckBox2.Checked Then
                    _selectedRange = _selectedRange.EntireRow
                End If

                targetRange = _selectedRange
                targetSheet = targetRange.Parent
                ' Clipping to the used range keeps the row loops from running through the empty
                ' rows of whole-column or whole-row selections.
                targetRange = ExcelHost.AddinGlobals.ExcelApp.Intersect(targetRange, Validation.ExcelHelper.GetUsedCellRange(targetSheet, True))
                If targetSheet.ProtectContents Then
                    MsgBox(ResourceStrings.StringTable.GetString(183960), vbInformation, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If

                applyTextOption = GetWorkbookOptionCheckBox(Me).Checked
                removeText = CG_CQB.Checked
                ' Clearing first stops find-format settings left over from earlier searches from
                ' narrowing this merged-cell test.
                ExcelHost.AddinGlobals.ExcelApp.FindFormat.Clear()
                ExcelHost.AddinGlobals.ExcelApp.FindFormat.MergeCells = True
                ' SearchFormat:=True with only MergeCells set finds any merged cell in the range.
                ' Answering Yes cancels before anything is changed.
                If targetRange.Find("", SearchDirection:=Excel.XlSearchDirection.xlNext, SearchFormat:=True) IsNot Nothing Then
                    If MsgBox(GetMessageText(184006), vbYesNo + vbQuestion, GetMessageText(380)) = vbYes Then
                        Exit Sub
                    End If
                End If

                ' Maps each reference value to its 1-based position, which later becomes the sort
                ' key. Keys are boxed objects compared by Object.Equals, so the number 1 and the
                ' text "1" are different keys.
                sourceOrder = New Dictionary(Of Object, Integer)
                sourceSheet = _pendingRange.Parent
                sourceRange = ExcelHost.AddinGlobals.ExcelApp.Intersect(_pendingRange, Validation.ExcelHelper.GetUsedCellRange(sourceSheet, True))
                If sourceRange Is Nothing Then
                    MsgBox(GetMessageText(184120), vbInformation, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If

                sequence = 0
                For sourceIndex As Integer = 1 To sourceRange.Rows.Count
                    cellValue = CallByName(sourceRange.Cells(sourceIndex, 1), ResourceStrings.StringTable.GetString(21678), CallType.Get)
                    ' Blank cells and values of one excluded type name are skipped and use up no
                    ' position. For example, reference cells A, blank, B give A=1 and B=2.
                    If Not IsBlankValue(cellValue) And TypeName(cellValue) <> GetMessageText(92380) Then
                        ' A repeated reference value cancels the whole run, because one value
                        ' cannot have two positions. Text is compared after the trim and remove
                        ' steps below, as it is stored. The cell is selected so the user can see
                        ' it, and selection failures are ignored because they only affect that
                        ' display.
                        keyText = CStr(cellValue)
                        If applyTextOption Then keyText = Trim(keyText)
                        If removeText Then keyText = Replace(keyText, ResourceStrings.StringTable.GetString(7406), "")
                        If sourceOrder.Keys.Contains(If(TypeName(cellValue) = ResourceStrings.StringTable.GetString(10292), keyText, cellValue)) Then
                            Me.Close()
                            Try
                                CType(sourceSheet, Excel._Worksheet).Activate()
                                CallByName(sourceRange.Cells(sourceIndex, 1), ResourceStrings.StringTable.GetString(13336), CallType.Method)
                                CallByName(sourceRange.Cells(sourceIndex, 1), ResourceStrings.StringTable.GetString(114380), CallType.Method)
                            Catch ex As Exception
                            End Try
                            If MsgBox(ResourceStrings.StringTable.GetString(184174) & CallByName(sourceRange.Cells(sourceIndex, 1), GetMessageText(44612), CallType.Get, False, False) & GetMessageText(184232) & CStr(cellValue) & ResourceStrings.StringTable.GetString(184250) & ResourceStrings.StringTable.GetString(28186) & ResourceStrings.StringTable.GetString(28186) & GetMessageText(184284), vbYesNo + vbQuestion, GetMessageText(380)) = vbYes Then
                                sourceRange.Select()
                                Dim duplicateForm As New DuplicateValuesForm()
                                duplicateForm.Text = ResourceStrings.StringTable.GetString(184338)
                                duplicateForm.IsHLJY = True
                                GetSecondOption(duplicateForm).Checked = True
                                duplicateForm.Check1.Checked = False
                                GetSecondCheck(duplicateForm).Checked = False
                                duplicateForm.Show()
                            End If
                            Exit Sub
                        End If
                        ' Only values of this one type name are normalized as text. The same trim
                        ' and remove steps are applied to the rows later, and lookups only match
                        ' if both sides go through identical steps.
                        If TypeName(cellValue) <> ResourceStrings.StringTable.GetString(10292) Then
                            sequence += 1
                            sourceOrder(cellValue) = sequence
                        Else
                            keyText = CStr(cellValue)
                            If keyText <> "" Then
                                If applyTextOption Then
                                    keyText = Trim(keyText)
                                End If
                                If removeText Then
                                    keyText = Replace(keyText, ResourceStrings.StringTable.GetString(7406), "")
                                End If
                            End If
                            If keyText <> "" Then
                                sequence += 1
                                sourceOrder(keyText) = sequence
                            End If
                        End If
                    End If
                Next

                ' No usable reference value means there is nothing to sort by.
                If sequence = 0 Then
                    MsgBox(ResourceStrings.StringTable.GetString(184120), vbInformation, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If

                ' The second list is numbered from 1 independently of the first.
                sequence = 0
                secondaryOrder = New Dictionary(Of Object, Integer)
                columnSheet = Nothing
                columnKeys = Nothing
                If GetRowComboBox(Me).SelectedIndex > 0 Then
                    columnSheet = _columnRange.Parent
                    columnKeys = ExcelHost.AddinGlobals.ExcelApp.Intersect(_columnRange, columnSheet.UsedRange)
                    If columnKeys Is Nothing Then
                        MsgBox(ResourceStrings.StringTable.GetString(184360), vbInformation, GetMessageText(380))
                        Exit Sub
                    End If
                    For columnIndex As Integer = 1 To columnKeys.Rows.Count
                        cellValue = CallByName(columnKeys.Cells(columnIndex, 1), GetMessageText(21678), CallType.Get)
                        If Not Validation.ExcelHelper.IsEmptyValue(cellValue) And TypeName(cellValue) <> ResourceStrings.StringTable.GetString(92380) Then
                            keyText = CStr(cellValue)
                            If applyTextOption Then keyText = Trim(keyText)
                            If removeText Then keyText = Replace(keyText, ResourceStrings.StringTable.GetString(7406), "")
                            If secondaryOrder.Keys.Contains(If(TypeName(cellValue) = GetMessageText(10292), keyText, cellValue)) Then
                                Me.Close()
                                Try
                                    ActivateWorksheet(columnSheet)
                                    CallByName(columnKeys.Cells(columnIndex, 1), GetMessageText(13336), CallType.Method)
                                    CallByName(columnKeys.Cells(columnIndex, 1), ResourceStrings.StringTable.GetString(114380), CallType.Method)
                                Catch ex As Exception
                                End Try
                                If MsgBox(ResourceStrings.StringTable.GetString(184414) & CallByName(columnKeys.Cells(columnIndex, 1), GetMessageText(44612), CallType.Get, False, False) & ResourceStrings.StringTable.GetString(184232) & CStr(cellValue) & ResourceStrings.StringTable.GetString(184250) & ResourceStrings.StringTable.GetString(28186) & GetMessageText(28186) & ResourceStrings.StringTable.GetString(184284), vbYesNo + vbQuestion, ResourceStrings.StringTable.GetString(380)) = vbYes Then
                                    columnKeys.Select()
                                    Dim duplicateForm As New DuplicateValuesForm()
                                    duplicateForm.Text = ResourceStrings.StringTable.GetString(184338)
                                    duplicateForm.IsHLJY = True
                                    duplicateForm.Option2.Checked = True
                                    duplicateForm.Check1.Checked = False
                                    GetSecondCheck(duplicateForm).Checked = False
                                    duplicateForm.Show()
                                End If
                                Exit Sub
                            End If
                            If TypeName(cellValue) <> GetMessageText(10292) Then
                                sequence += 1
                                secondaryOrder(cellValue) = sequence
                            Else
                                keyText = CStr(cellValue)
                                If keyText <> "" Then
                                    If applyTextOption Then
                                        keyText = Trim(keyText)
                                    End If
                                    If removeText Then
                                        keyText = Replace(keyText, ResourceStrings.StringTable.GetString(7406), "")
                                    End If
                                End If
                                If keyText <> "" Then
                                    sequence += 1
                                    secondaryOrder(keyText) = sequence
                                End If
                            End If
                        End If
                    Next
                    If sequence = 0 Then
                        MsgBox(GetMessageText(184360), vbInformation, ResourceStrings.StringTable.GetString(380))
                        Exit Sub
                    End If
                End If

                ' The loop runs from the target range's first row to a bound that combines the
                ' sheet's last row with the range's last row.
                lastRow = Validation.ExcelHelper.GetLastRow(targetSheet, 0)
                lastRow = CInt(NewLateBinding.LateGet(Nothing, GetType(Math), ResourceStrings.StringTable.GetString(82742), New Object() {lastRow, CallByName(targetRange.Rows(GetRangeCount(targetRange.Rows)), ResourceStrings.StringTable.GetString(43732), CallType.Get)}, Nothing, Nothing, Nothing))
                firstRow = CInt(CallByName(targetRange.Rows(1), GetMessageText(43732), CallType.Get))
                ' Screen updating is switched back on after the sort, or through RestoreExcelState
                ' in the Catch.
                ExcelHost.AddinGlobals.ExcelApp.ScreenUpdating = False
                ' Merged cells are split before columns are inserted and rows are sorted.
                SheetExport.ExcelSheetExporter.UnmergeRange(targetRange, 0)

                ' Helper columns are inserted at the left edge of the target range, or at column A
                ' for full-width selections. Each insert shifts the key columns one to the right,
                ' which is why their numbers are increased here.
                If _selectedRange.Columns.Count <> targetSheet.Columns.Count Then
                    keyHelperColumn = CInt(CallByName(targetRange.Cells(1), GetMessageText(17022), CallType.Get))
                    CallByName(targetSheet.Columns(keyHelperColumn), ResourceStrings.StringTable.GetString(124172), CallType.Method)
                    keyColumn += 1
                    If GetRowComboBox(Me).SelectedIndex > 0 Then
                        ' The first insert has already moved targetRange one column right, so this
                        ' reads c+1 when the first helper went in at column c. The next insert at
                        ' c leaves the key helper at c and the row helper at c+1.
                        rowHelperColumn = CInt(CallByName(targetRange.Cells(1), ResourceStrings.StringTable.GetString(17022), CallType.Get))
                        CallByName(targetSheet.Columns(keyHelperColumn), GetMessageText(124172), CallType.Method)
                        keyColumn += 1
                        secondKeyColumn += 2
                    End If
                Else
                    keyHelperColumn = 1
                    CallByName(targetSheet.Columns(1), ResourceStrings.StringTable.GetString(124172), CallType.Method)
                    keyColumn += 1
                    If CG_ComboBox2.SelectedIndex > 0 Then
                        rowHelperColumn = 2
                        CallByName(targetSheet.Columns(1), GetMessageText(124172), CallType.Method)
                        keyColumn += 1
                        secondKeyColumn += 2
                    End If
                End If

                sortSheet = targetSheet
                ' Matched rows get their reference position in the helper column, and unmatched
                ' rows leave it blank. Excel sorts blanks last in both directions, so unmatched
                ' rows end up after the matched ones.
                For rowIndex As Integer = firstRow To lastRow
                    cellValue = CallByName(sortSheet.Cells(rowIndex, keyColumn), ResourceStrings.StringTable.GetString(21678), CallType.Get)
                    If Not Validation.ExcelHelper.IsEmptyValue(cellValue) And TypeName(cellValue) <> GetMessageText(92380) Then
                        If TypeName(cellValue) <> ResourceStrings.StringTable.GetString(10292) Then
                            If sourceOrder.Keys.Contains(cellValue) Then
                                ' Records which reference values occur in the rows, so the
                                ' unmatched ones can be listed later.
                                If collectMatched Then
                                    If Not matchedKeys.Contains(cellValue) Then
                                        matchedKeys.Add(cellValue)
                                    End If
                                End If
                                CallByName(sortSheet.Cells(rowIndex, keyHelperColumn), GetMessageText(44630), CallType.Let, sourceOrder(cellValue))
                            End If
                        Else
                            ' Uses the same normalization as the reference list, so padded or
                            ' marked text still finds its key.
                            keyText = CStr(cellValue)
                            If keyText <> "" Then
                                If applyTextOption Then
                                    keyText = Trim(keyText)
                                End If
                                If removeText Then
                                    keyText = Replace(keyText, ResourceStrings.StringTable.GetString(7406), "")
                                End If
                            End If
                            If keyText <> "" Then
                                If sourceOrder.Keys.Contains(keyText) Then
                                    If collectMatched Then
                                        If Not matchedKeys.Contains(keyText) Then
                                            matchedKeys.Add(keyText)
                                        End If
                                    End If
                                    CallByName(sortSheet.Cells(rowIndex, keyHelperColumn), ResourceStrings.StringTable.GetString(44630), CallType.Let, sourceOrder(keyText))
                                End If
                            End If
                        End If
                    End If
                Next

                ' Fills the second helper column with positions from the second list. This column
                ' breaks ties between rows that share the same first position.
                If CG_ComboBox2.SelectedIndex > 0 Then
                    For rowIndex2 As Integer = firstRow To lastRow
                        cellValue = CallByName(sortSheet.Cells(rowIndex2, secondKeyColumn), GetMessageText(21678), CallType.Get)
                        If Not IsBlankValue(cellValue) And TypeName(cellValue) <> GetMessageText(92380) Then
                            If TypeName(cellValue) <> ResourceStrings.StringTable.GetString(10292) Then
                                If secondaryOrder.Keys.Contains(cellValue) Then
                                    CallByName(sortSheet.Cells(rowIndex2, rowHelperColumn), ResourceStrings.StringTable.GetString(44630), CallType.Let, secondaryOrder(cellValue))
                                End If
                            Else
                                keyText = CStr(cellValue)
                                If keyText <> "" Then
                                    If applyTextOption Then
                                        keyText = Trim(keyText)
                                    End If
                                    If removeText Then
                                        keyText = Replace(keyText, ResourceStrings.StringTable.GetString(7406), "")
                                    End If
                                End If
                                If keyText <> "" Then
                                    If secondaryOrder.Keys.Contains(keyText) Then
                                        CallByName(sortSheet.Cells(rowIndex2, rowHelperColumn), ResourceStrings.StringTable.GetString(44630), CallType.Let, secondaryOrder(keyText))
                                    End If
                                End If
                            End If
                        End If
                    Next
                End If

                sortOrder = 1
                ' The key spans the helper column across the selected rows. It is added to the
                ' sort range when the selection does not already include it, so the helper values
                ' move together with their rows.
                firstSortKey = sortSheet.Range(sortSheet.Cells(CallByName(_selectedRange.Rows(1), ResourceStrings.StringTable.GetString(43732), CallType.Get), keyHelperColumn), sortSheet.Cells(CallByName(_selectedRange.Rows(GetRangeCount(_selectedRange.Rows)), GetMessageText(43732), CallType.Get), keyHelperColumn))
                If ExcelHost.AddinGlobals.ExcelApp.Intersect(_selectedRange, firstSortKey) Is Nothing Then
                    _selectedRange = ExcelHost.AddinGlobals.ExcelApp.Union(_selectedRange, firstSortKey)
                End If
                secondSortKey = Nothing
                If CG_ComboBox2.SelectedIndex > 0 Then
                    secondSortKey = sortSheet.Range(sortSheet.Cells(CallByName(_selectedRange.Rows(1), GetMessageText(43732), CallType.Get), rowHelperColumn), sortSheet.Cells(CallByName(_selectedRange.Rows(_selectedRange.Rows.Count), ResourceStrings.StringTable.GetString(43732), CallType.Get), rowHelperColumn))
                    If ExcelHost.AddinGlobals.ExcelApp.Intersect(_selectedRange, secondSortKey) Is Nothing Then
                        _selectedRange = ExcelHost.AddinGlobals.ExcelApp.Union(_selectedRange, secondSortKey)
                    End If
                End If

                targetWorkbook = targetSheet.Parent
                ' Select only works on the active workbook and sheet.
                If targetWorkbook.FullName <> ExcelHost.AddinGlobals.ExcelApp.ActiveWorkbook.FullName Then
                    ActivateWorkbook(targetWorkbook)
                End If
                CType(targetSheet, Excel._Worksheet).Activate()
                _selectedRange.Select()
                ' 1 and 2 are XlSortOrder ascending and descending.
                If GetSecondRadioButton(Me).Checked Then
                    sortOrder = 2
                End If

                ' Sort fields persist on the sheet's Sort object, so old fields are cleared before
                ' adding new ones.
                sortSheet.Sort.SortFields.Clear()
                sortSheet.Sort.SortFields.Add(firstSortKey, Order:=sortOrder)
                If GetRowComboBox(Me).SelectedIndex > 0 Then
                    sortSheet.Sort.SortFields.Add(secondSortKey, Order:=sortOrder)
                End If
                Dim sorter As Excel.Sort = sortSheet.Sort
                sorter.SetRange(_selectedRange)
                ' xlNo means the first selected row is sorted along with the rest.
                sorter.Header = Excel.XlYesNoGuess.xlNo
                ApplySort(sorter)

                ' Resetting the column number to 0 after deleting stops the Catch from deleting a
                ' column a second time.
                CallByName(sortSheet.Columns(keyHelperColumn), ResourceStrings.StringTable.GetString(38084), CallType.Method)
                keyHelperColumn = 0
                If CG_ComboBox2.SelectedIndex > 0 Then
                    ' Deleting the key helper at c has moved the row helper from c+1 to c, which
                    ' is why 1 is subtracted.
                    CallByName(sortSheet.Columns(rowHelperColumn - 1), GetMessageText(38084), CallType.Method)
                    rowHelperColumn = 0
                End If

                If targetWorkbook.FullName <> ExcelHost.AddinGlobals.ExcelApp.ActiveWorkbook.FullName Then
                    CType(targetWorkbook, Excel._Workbook).Activate()
                End If
                ActivateWorksheet(targetSheet)
                _selectedRange.Select()
                sortSheet = Nothing
                ExcelHost.AddinGlobals.ExcelApp.ScreenUpdating = True
                SheetExport.ExcelSheetExporter.CommitBackup(ResourceStrings.StringTable.GetString(183236))
                If Not ExcelHost.AddinGlobals.IsInitialized Then
                    Me.Close()
                End If

                ' The list of unmatched values is only built when matching values were collected.
                If Not collectMatched Then
                    MsgBox(GetMessageText(184472), vbInformation, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If

                unmatchedText = ""
                ' Reference values that no row matched.
                For Each key As Object In sourceOrder.Keys
                    If Not matchedKeys.Contains(key) Then
                        unmatchedText = unmatchedText & CStr(key) & ResourceStrings.StringTable.GetString(28186)
                    End If
                Next

                If unmatchedText = "" Then
                    MsgBox(GetMessageText(184472), vbInformation, GetMessageText(380))
                    Exit Sub
                End If

                ' Removes the last two characters, which are the trailing separator added in the
                ' loop. This only works while that separator is two characters long.
                unmatchedText = Strings.Left(unmatchedText, Len(unmatchedText) - 2)
                ' Short lists are shown in a message box with the separator replaced. Longer lists
                ' are offered as a text file in the temp folder.
                If Len(unmatchedText) < 100 Then
                    MsgBox(GetMessageText(184500) & Replace(unmatchedText, ResourceStrings.StringTable.GetString(28186), ResourceStrings.StringTable.GetString(12048)), vbInformation, GetMessageText(380))
                    Exit Sub
                End If

                If MsgBox(GetMessageText(184582), vbYesNo + vbQuestion, ResourceStrings.StringTable.GetString(380)) = vbYes Then
                    unmatchedText = ResourceStrings.StringTable.GetString(184666) & unmatchedText
                    listFilePath = Path.Combine(Path.GetTempPath(), ResourceStrings.StringTable.GetString(184718))
                    File.WriteAllText(listFilePath, unmatchedText, Encoding.GetEncoding(GetMessageText(1274)))
                    ' With Wait False, Shell returns as soon as the program has started.
                    Shell(GetMessageText(29402) & listFilePath, AppWinStyle.NormalFocus, False, -1)
                End If
            Catch ex As Exception
                ' Removes any helper columns still present. Those already deleted were reset to 0,
                ' and the row helper is one column left of its recorded number once the key helper
                ' has gone.
                If keyHelperColumn > 0 Then
                    CallByName(targetSheet.Columns(keyHelperColumn), GetMessageText(38084), CallType.Method)
                End If
                If rowHelperColumn > 0 Then
                    CallByName(targetSheet.Columns(rowHelperColumn - 1), GetMessageText(38084), CallType.Method)
                End If
                ExcelHost.AddinGlobals.RestoreExcelState()
            End Try
        End Sub
    End Class
End Namespace
