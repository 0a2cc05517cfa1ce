' Replaces each value in a selected Excel range with the value mapped to it from a two-column
' reference, doing the work on in-memory arrays. The handler reads the fill mode and duplicate
' mode from radio buttons, validates the selected range and the reference ranges, then copies the
' key and value columns into arrays and builds a dictionary from them. A second pass walks a copy
' of the selected cells, swaps each found key for its mapped value and handles misses by fill
' mode. It then backs up the range and writes the whole array back in one assignment. Both passes
' share one progress counter and a periodic close check.
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class JSVLOOKUP
        Inherits Form

        Private Sub RunVlookupMatch(sender As Object, e As EventArgs)

            Dim dupMode As String '重复值处理方式
            Dim selSheet As Excel.Worksheet
            Dim refSheet As Excel.Worksheet
            Dim keyRange As Excel.Range
            Dim valueRange As Excel.Range
            Dim selCount As Integer
            Dim keyCount As Integer
            Dim keyArr(,) As Object
            Dim valueArr(,) As Object
            Dim progress As Integer
            Dim keyValue As Object '关键值
            Dim matchValue As Object '对照值
            Dim colCount As Integer
            Dim keyCol As Integer '关键列数
            Dim valueCol As Integer '对照列数
            Dim i, r, c As Integer
            Dim dict As Dictionary(Of Object, Object)
            Dim selArr(,) As Object

            Try
                Dim fillMode As String = ""

                ' Each mode is held as string-table text, and the later tests fetch the same
                ' entries to compare. If no fill button is checked, fillMode stays "" and matches
                ' no miss branch, so unmatched cells keep their values.
                If RadioButton1.Checked Then
                    fillMode = ResourceStrings.StringTable.GetString(2072)
                End If
                If RadioButton2.Checked Then
                    fillMode = ResourceStrings.StringTable.GetString(2244)
                End If
                If RadioButton3.Checked Then
                    fillMode = ResourceStrings.StringTable.GetString(2222)
                End If

                ' If no duplicate button is checked, dupMode stays "" and the dictionary loop
                ' takes its final branch, which joins duplicate values.
                dupMode = ""
                If DZall.Checked Then
                    dupMode = ResourceStrings.StringTable.GetString(102698)
                End If
                If DZfirst.Checked Then
                    dupMode = ResourceStrings.StringTable.GetString(102708)
                End If
                If DZlast.Checked Then
                    dupMode = ResourceStrings.StringTable.GetString(102722)
                End If

                ' Every validation failure shows a message, reactivates the form so it stays in
                ' front of Excel, and exits before anything on the sheet changes.
                If _selectedRange Is Nothing Then
                    MsgBox(ResourceStrings.StringTable.GetString(102734), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Me.Activate()
                    Exit Sub
                End If

                If Not _selectedRange.AllowEdit Then
                    MsgBox(ResourceStrings.StringTable.GetString(102764), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Me.Activate()
                    Exit Sub
                End If

                selSheet = _selectedRange.Parent
                ' Only the first area of a multi-area selection is used, clipped to the sheet's
                ' used range, so blank rows or columns beyond the data are not processed.
                ' Intersect returns Nothing when the two ranges do not overlap.
                _selectedRange = ExcelExport.AddinGlobals.ExcelApp.Intersect(_selectedRange.Areas(1), selSheet.UsedRange)
                If _selectedRange Is Nothing Then
                    MsgBox(ResourceStrings.StringTable.GetString(102532), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Me.Activate()
                    Exit Sub
                End If

                Try
                    ' An active filter is cleared before the range is read and written. If
                    ' ShowAllData throws, the run stops.
                    If selSheet.FilterMode Then
                        selSheet.ShowAllData()
                    End If
                Catch ex As Exception
                    MsgBox(ResourceStrings.StringTable.GetString(102842), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Me.Activate()
                    Exit Sub
                End Try

                refSheet = Nothing
                keyRange = Nothing
                valueRange = Nothing

                '检查表格状态
                If TabControl1.SelectedIndex = 0 Then
                    ' On the first tab, the reference is a single table, and the key and value
                    ' columns are 1-based column numbers within it. For example, a 5-column table
                    ' with N1=2 and N2=4 uses its 2nd and 4th columns. Only the upper bound is
                    ' checked here.
                    keyCol = CInt(N1.Value)
                    valueCol = CInt(N2.Value)
                    If _targetRange Is Nothing Then
                        MsgBox(ResourceStrings.StringTable.GetString(102908), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        Me.Activate()
                        Exit Sub
                    End If
                    If keyCol > _targetRange.Columns.Count Then
                        MsgBox(ResourceStrings.StringTable.GetString(102936), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        Me.Activate()
                        Exit Sub
                    End If
                    If valueCol > _targetRange.Columns.Count Then
                        MsgBox(ResourceStrings.StringTable.GetString(102992), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        Me.Activate()
                        Exit Sub
                    End If
                    refSheet = _targetRange.Parent
                    keyRange = _targetRange.Columns(keyCol)
                    valueRange = _targetRange.Columns(valueCol)
                Else
                    ' On the second tab, the key range and the value column are picked separately,
                    ' and both must be on the same sheet.
                    If RangeForR2 Is Nothing Then
                        MsgBox(ResourceStrings.StringTable.GetString(103048), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        Me.Activate()
                        Exit Sub
                    End If
                    If RangeForR3 Is Nothing Then
                        MsgBox(ResourceStrings.StringTable.GetString(103074), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        Me.Activate()
                        Exit Sub
                    End If
                    refSheet = RangeForR2.Parent
                    If Not refSheet.Equals(RangeForR3.Parent) Then
                        MsgBox(ResourceStrings.StringTable.GetString(103100), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        Me.Activate()
                        Exit Sub
                    End If
                    keyRange = RangeForR2
                    ' The value range runs between two cells on refSheet. Their coordinates are
                    ' read late-bound with CallByName from the first and last cells of RangeForR2
                    ' and the first cell of RangeForR3, using property names taken from the string
                    ' table. Later, valueArr is indexed with the same i as keyArr, so each key and
                    ' its value are paired by position.
                    valueRange = refSheet.Range(refSheet.Cells(CallByName(RangeForR2.Cells(1), ResourceStrings.StringTable.GetString(43732), CallType.Get), CallByName(RangeForR3.Cells(1), ResourceStrings.StringTable.GetString(8954), CallType.Get)), refSheet.Cells(CallByName(RangeForR2.Cells(RangeForR2.Rows.Count), ResourceStrings.StringTable.GetString(43732), CallType.Get), CallByName(RangeForR3.Cells(1), ResourceStrings.StringTable.GetString(8954), CallType.Get)))
                End If

                ' selCount sets the progress maximum and triggers single-cell handling later.
                ' keyCount sets the number of dictionary rows read.
                selCount = CInt(Validation.ExcelHelper.CountCells(_selectedRange))
                keyCount = CInt(Validation.ExcelHelper.CountCells(keyRange))

                SetControlsLocked(True)
                ProgressBar1.Value = 0
                ProgressBar1.Maximum = selCount + keyCount

                keyArr = Nothing
                ' Reading Value from a single cell returns a scalar, not a 2-D array. It is
                ' wrapped in a 1x1 array so the loop can still index it as (1, 1). New Object(1,
                ' 1) gives bounds 0 to 1, and only index 1 is used.
                If keyCount = 1 Then
                    keyArr = New Object(1, 1) {}
                    keyArr(1, 1) = keyRange.Value
                Else
                    keyArr = keyRange.Value
                End If
                ' The COM range references are released once their values are copied into arrays.
                keyRange = Nothing

                valueArr = Nothing
                If keyCount = 1 Then
                    valueArr = New Object(1, 1) {}
                    valueArr(1, 1) = valueRange.Value
                Else
                    valueArr = valueRange.Value
                End If
                valueRange = Nothing

                ' The dictionary uses default equality on the boxed cell values, so keys match
                ' only when both type and value agree. For example, the number 1 and the text "1"
                ' are different keys.
                dict = New Dictionary(Of Object, Object)
                progress = 0
                keyValue = Nothing
                matchValue = Nothing

                For i = 1 To keyCount
                    progress += 1
                    ProgressBar1.Value = progress
                    ' Every 250 items, messages are pumped so the form repaints and a close
                    ' request can be seen. On close, the Excel application flags are restored and
                    ' the handler exits.
                    If progress Mod 250 = 0 Then
                        Application.DoEvents()
                        If _isFormClosing Then
                            ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                            ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
                            ExcelExport.AddinGlobals.ExcelApp.AskToUpdateLinks = True
                            Exit Sub
                        End If
                    End If

                    keyValue = keyArr(i, 1)
                    ' Empty cells come back as Nothing, so they add no dictionary entry.
                    If keyValue IsNot Nothing Then
                        matchValue = valueArr(i, 1)
                        ' In one mode, later rows overwrite earlier ones. In another, only the
                        ' first value seen is kept. In any other case, including an empty dupMode,
                        ' values are joined with a separator from the string table. For example,
                        ' key A with values 10, 20 and 30 ends up as the three values joined by
                        ' that separator.
                        If dupMode = ResourceStrings.StringTable.GetString(102722) Then
                            dict(keyValue) = matchValue
                        ElseIf dupMode = ResourceStrings.StringTable.GetString(102708) Then
                            If Not dict.Keys.Contains(keyValue) Then
                                dict(keyValue) = matchValue
                            End If
                        Else
                            If Not dict.Keys.Contains(keyValue) Then
                                dict(keyValue) = matchValue
                            Else
                                ' Both the text joined so far and the new value go through
                                ' ReadCellValue with both flags False before being concatenated.
                                dict(keyValue) = CStr(Validation.ExcelHelper.ReadCellValue(dict(keyValue), False, False)) & ResourceStrings.StringTable.GetString(56154) & Validation.ExcelHelper.ReadCellValue(matchValue, False, False)
                            End If
                        End If
                    End If
                Next

                keyArr = Nothing
                valueArr = Nothing
                selArr = Nothing
                ' The selection gets the same single-cell wrapping as the key and value columns.
                If selCount = 1 Then
                    selArr = New Object(1, 1) {}
                    selArr(1, 1) = _selectedRange.Value
                Else
                    selArr = _selectedRange.Value
                End If

                Dim rowCount As Integer = _selectedRange.Rows.Count
                colCount = _selectedRange.Columns.Count

                ' The progress counter continues from keyCount, so the bar ends at selCount +
                ' keyCount when selCount equals rows times columns.
                For r = 1 To rowCount
                    For c = 1 To colCount
                        progress += 1
                        ProgressBar1.Value = progress
                        If progress Mod 250 = 0 Then
                            Application.DoEvents()
                            If _isFormClosing Then
                                ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                                ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
                                ExcelExport.AddinGlobals.ExcelApp.AskToUpdateLinks = True
                                Exit Sub
                            End If
                        End If

                        keyValue = selArr(r, c)
                        ' Blank cells in the selection stay blank whatever the fill mode.
                        If keyValue IsNot Nothing Then
                            If dict.Keys.Contains(keyValue) Then
                                ' A found value goes through ReadCellValue with the first flag
                                ' True, unlike the False used when joining duplicates.
                                selArr(r, c) = Validation.ExcelHelper.ReadCellValue(dict(keyValue), True, False)
                            Else
                                ' For a key not in the dictionary, the first mode writes a fixed
                                ' string-table text, the second clears the cell, and the third
                                ' keeps the key itself after passing it through ReadCellValue.
                                If fillMode = ResourceStrings.StringTable.GetString(2072) Then
                                    selArr(r, c) = ResourceStrings.StringTable.GetString(55522)
                                ElseIf fillMode = ResourceStrings.StringTable.GetString(2244) Then
                                    selArr(r, c) = Nothing
                                ElseIf fillMode = ResourceStrings.StringTable.GetString(2222) Then
                                    selArr(r, c) = Validation.ExcelHelper.ReadCellValue(keyValue, True, False)
                                End If
                            End If
                        End If
                    Next
                Next

                ' Screen updating is switched off only around the write. BackupRange runs before
                ' the assignment, so the previous contents are captured before they are
                ' overwritten.
                ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = False
                SheetExport.ExcelSheetExporter.BackupRange(_selectedRange, 0)
                If selCount = 1 Then
                    ' A single cell is written back as the scalar from position (1, 1), matching
                    ' how it was read.
                    _selectedRange.Value = selArr(1, 1)
                Else
                    _selectedRange.Value = selArr
                End If
                ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True

                ' Controls are unlocked before the usage record and the final message, so the form
                ' is usable again even while that message is shown.
                SetControlsLocked(False)
                RecordUsage(ResourceStrings.StringTable.GetString(103150))
                ' If the add-in globals are not initialized, the form closes before the completion
                ' message appears.
                If Not ExcelExport.AddinGlobals.IsInitialized Then
                    Me.Close()
                End If
                MsgBox(ResourceStrings.StringTable.GetString(103176), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))

            Catch ex As Exception
                ' Any failure restores Excel's application state, unlocks the form and shows the error message.
                ExcelExport.AddinGlobals.RestoreExcelState()
                ' The form's controls are unlocked even when the failure happened partway through
                ' the update.
                SetControlsLocked(False)
                MsgBox(ex.Message, MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
            End Try

        End Sub

    End Class
End Namespace
