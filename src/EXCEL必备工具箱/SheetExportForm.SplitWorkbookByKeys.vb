' Splits the active workbook into one new workbook per key. Keys come from CollectSheetKeys and
' are confirmed in a KeyListForm. For each key, the code walks the source's visible worksheets
' that have an entry in _sheetInfos, and each sheet's SplitMode decides what happens: the sheet is
' skipped, copied whole as values, or rebuilt from its header rows, the data rows listed for that
' key and the rows below the data block. Excel calculation and screen updating are suspended
' during the loop. They are restored at the end, on cancellation through _closingRequested, or by
' RestoreExcelState after an error. Each target workbook that received content is saved into a
' user-chosen folder and closed, and the number of saved files is reported.
Imports System.IO
Imports Excel = Microsoft.Office.Interop.Excel
Imports ExcelExport
Imports Validation

Namespace EXCEL必备工具箱
    Partial Public Class SheetExportForm
        Inherits Form

        ''' <summary>
        ''' Runs every step inside one Try, so any unhandled failure, including a second failed row
        ''' copy, ends in the Catch at the bottom.
        ''' </summary>
        Private Sub SplitWorkbookByKeys(sender As Object, e As EventArgs)
            ' Holds the Calculation setting captured just before it is set to manual; the
            ' cancellation exits and the normal finish restore it from here.
            Dim calculationMode As Integer = 0
            Try
                ' If no last sheet name is recorded, it is refreshed once; if it is still empty,
                ' the form closes, a ZCTIP dialog is shown and nothing is split.
                If AddinGlobals.LastSheetName = "" Then
                    AddinGlobals.UpdateLastSheetName()
                    If AddinGlobals.LastSheetName = "" Then
                        Me.Close()
                        Call New ZCTIP().ShowDialog()
                        Exit Sub
                    End If
                End If
                If AddinGlobals.LastSheetName = "" Then Exit Sub

                If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                    MsgBox(GetOwnerAt(424950), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If

                ' The three options are read once here, so the whole run uses the same values even
                ' if the controls change while later dialogs are open.
                Dim hideUnmatched As Boolean = GjzHl.Checked
                Dim useNameTemplate As Boolean = radioZDY.Checked
                Dim copyFormat As Boolean = GJZ_CopyFormat.Checked

                ' With the name-template option selected, the stored template string must be
                ' non-empty before any sheets are read.
                If useNameTemplate Then
                    If CStr(GetStringResult(ResourceStrings.StringTable.GetString(26468))) = "" Then
                        MsgBox(GetOwnerAt(424990), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(11940))
                        Exit Sub
                    End If
                End If

                Dim keyForm As New KeyListForm()
                keyForm.Owner = Me
                Dim cancelled As Boolean = False
                ' Both collections are emptied first so keys and sheet entries from an earlier run
                ' cannot leak in; CollectSheetKeys returns the new key list and reports
                ' cancellation through its ByRef argument.
                KeyList.Clear()
                _sheetInfos.Clear()
                KeyList = CollectSheetKeys(cancelled)
                If cancelled Then Exit Sub

                ' hasSpecialRow only decides which of the two "no keys" messages is shown; it
                ' plays no part in the split itself.
                Dim hasSpecialRow As Boolean = False
                Dim grid As DataGridView = DataGridView1
                For row As Integer = 0 To grid.RowCount - 1
                    If CallByName(grid(3, row).Value, ResourceStrings.StringTable.GetString(425050), CallType.Get) = ResourceStrings.StringTable.GetString(423836) Then
                        hasSpecialRow = True
                        Exit For
                    End If
                Next
                grid = Nothing

                If KeyList.Count <= 0 Then
                    If hasSpecialRow Then
                        MsgBox(GetOwnerAt(425062), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Else
                        MsgBox(GetOwnerAt(425106), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    End If
                    Exit Sub
                End If

                ' IsQuitZDkey is reset before the dialog opens so a value left over from a
                ' previous run cannot cancel this one.
                keyForm.CheckedListBox1.Items.Clear()
                keyForm.CheckedListBox1.Items.AddRange(KeyList.ToArray())
                IsQuitZDkey = False
                keyForm.ShowDialog()
                If IsQuitZDkey Then
                    AddinGlobals.ExcelApp.ScreenUpdating = True
                    Exit Sub
                End If

                ' KeyList is checked again after the dialog, since the run proceeds only with the
                ' keys left in it.
                If KeyList.Count = 0 Then
                    MsgBox(GetOwnerAt(425156), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If

                ' The active workbook at this moment is the source for every key; bookName,
                ' without extension, is passed to the file-name template.
                Dim sourceBook As Excel.Workbook = AddinGlobals.ExcelApp.ActiveWorkbook
                Dim bookName As String = Path.GetFileNameWithoutExtension(sourceBook.Name)
                Dim savedCount As Integer = 0
                Dim folder As String = ""
                Dim folderDialog As New FolderBrowserDialog()
                folderDialog.Description = ResourceStrings.StringTable.GetString(425208)
                ' The last folder used is stored with ApplyStringPair and read back with
                ' GetStringResult, and is preselected only if it still exists.
                If My.Computer.FileSystem.DirectoryExists(CStr(GetStringResult(GetOwnerAt(17186)))) Then
                    folderDialog.SelectedPath = CStr(GetStringResult(ResourceStrings.StringTable.GetString(17186)))
                End If
                folderDialog.ShowNewFolderButton = True
                If folderDialog.ShowDialog() <> DialogResult.OK Then Exit Sub

                folder = folderDialog.SelectedPath
                ' Makes the folder end with the GetOwnerAt(400) string, so the sanitized key can
                ' be appended directly when file names are built.
                If Not folder.EndsWith(CStr(GetOwnerAt(400))) Then
                    folder = folder & CStr(GetOwnerAt(400))
                End If
                ApplyStringPair(ResourceStrings.StringTable.GetString(17186), folder)
                My.Computer.FileSystem.CreateDirectory(folder)

                Me.Refresh()
                SetPreviewControlsEnabled(True)
                ProgressBar2.Value = 0
                ProgressBar2.Maximum = KeyList.Count
                ' The current mode is captured before switching to manual, so every later exit
                ' path can put it back.
                calculationMode = CInt(AddinGlobals.ExcelApp.Calculation)
                AddinGlobals.ExcelApp.Calculation = Excel.XlCalculation.xlCalculationManual
                AddinGlobals.ExcelApp.ScreenUpdating = False

                ' keyIndex selects the key, names the file and gives the template its 1-based
                ' sequence number.
                For keyIndex As Integer = 0 To KeyList.Count - 1
                    ' When IsWpsHost is set, the form is made topmost only for the duration of one
                    ' Refresh.
                    If AddinGlobals.IsWpsHost Then
                        Me.TopMost = True
                        Me.Refresh()
                        Me.TopMost = False
                    End If
                    ProgressBar2.Value = ProgressBar2.Value + 1
                    ' DoEvents lets the form process input so _closingRequested can be set; it is
                    ' checked once per key here and once per sheet below.
                    Application.DoEvents()
                    If _closingRequested Then
                        AddinGlobals.ExcelApp.ScreenUpdating = True
                        AddinGlobals.ExcelApp.DisplayAlerts = True
                        AddinGlobals.ExcelApp.AskToUpdateLinks = True
                        AddinGlobals.ExcelApp.Calculation = calculationMode
                        Exit Sub
                    End If

                    ' targetBook starts as Nothing for each key, and the calls to PrepareWorkbook
                    ' must give it a workbook before it is used; a key that no sheet contributes
                    ' to leaves it Nothing, and no file is saved.
                    Dim targetBook As Excel.Workbook = Nothing
                    Dim sheetName As String = ""

                    For Each srcSheet As Excel.Worksheet In sourceBook.Worksheets
                        Application.DoEvents()
                        If _closingRequested Then
                            ' A cancelled key's partly built workbook is closed without saving.
                            If targetBook IsNot Nothing Then
                                targetBook.Close(False)
                            End If
                            SetPreviewControlsEnabled(False)
                            AddinGlobals.ExcelApp.ScreenUpdating = True
                            AddinGlobals.ExcelApp.DisplayAlerts = True
                            AddinGlobals.ExcelApp.AskToUpdateLinks = True
                            AddinGlobals.ExcelApp.Calculation = calculationMode
                            Exit Sub
                        End If

                        Dim targetSheet As Excel.Worksheet = Nothing
                        sheetName = srcSheet.Name
                        ' Sheets with no entry in _sheetInfos are skipped, as are hidden and very
                        ' hidden sheets.
                        If Not _sheetInfos.Keys.Contains(sheetName) Then Continue For
                        If srcSheet.Visible <> Excel.XlSheetVisibility.xlSheetVisible Then Continue For

                        Dim info As SheetInfo = _sheetInfos(sheetName)
                        ' SplitMode selects one of three behaviours: skip, copy the whole sheet,
                        ' or split by key.
                        If info.SplitMode = ResourceStrings.StringTable.GetString(423770) Then Continue For

                        If info.SplitMode = ResourceStrings.StringTable.GetString(423802) Then
                            ' The whole sheet is appended after the target's last sheet, then all
                            ' of its cells are pasted onto themselves as values, so formulas
                            ' become fixed values; the same copy goes into every key's workbook.
                            PrepareWorkbook(targetBook)
                            srcSheet.Copy(After:=targetBook.Worksheets(targetBook.Worksheets.Count))
                            targetSheet = CType(targetBook.Worksheets(targetBook.Worksheets.Count), Excel.Worksheet)
                            targetSheet.Cells.Copy()
                            targetSheet.Cells.PasteSpecial(Excel.XlPasteType.xlPasteValues)
                            Try
                                CallByName(targetSheet.Cells(1), ResourceStrings.StringTable.GetString(13336), CallType.Method)
                            Catch ex As Exception
                            End Try
                        End If

                        ' In key mode, rowsMap maps each key to the sheet's row list for that key.
                        If info.SplitMode = CStr(GetOwnerAt(423836)) Then
                            Dim rowsMap As Dictionary(Of String, String) = info.keys
                            Dim currentKey As String = KeyList(keyIndex)
                            Dim pasted As Boolean = False
                            Dim keyFound As Boolean = False
                            For Each rowKey As String In rowsMap.Keys
                                If rowKey = currentKey Then
                                    keyFound = True
                                    Exit For
                                End If
                            Next
                            ' If the key is absent and hideUnmatched is on, the sheet is left out
                            ' of this key's workbook; otherwise its header and trailing rows are
                            ' still copied, with no data rows.
                            If Not keyFound Then
                                If hideUnmatched Then Continue For
                            End If

                            ' Header rows above the data block
                            If info.StartRow > 1 Then
                                ' EnsureTargetSheet must give targetSheet a sheet named after the
                                ' source before the paste below uses it.
                                PrepareWorkbook(targetBook)
                                EnsureTargetSheet(targetBook, targetSheet, sheetName)
                                Try
                                    ' The row reference ends at StartRow - 1; for example,
                                    ' StartRow 4 gives a reference ending in 3. If the first
                                    ' attempt throws and the sheet is filtered, all data is shown
                                    ' and the call is retried once.
                                    CallByName(srcSheet.Rows(CStr(GetOwnerAt(56528)) & CStr(info.StartRow - 1)), ResourceStrings.StringTable.GetString(13302), CallType.Method)
                                Catch ex As Exception
                                    If srcSheet.FilterMode Then
                                        srcSheet.ShowAllData()
                                    End If
                                    CallByName(srcSheet.Rows(ResourceStrings.StringTable.GetString(56528) & CStr(info.StartRow - 1)), CStr(GetOwnerAt(13302)), CallType.Method)
                                End Try
                                ' The header rows are pasted at the same row numbers in the
                                ' target, so the data block also starts at StartRow there.
                                targetSheet.Paste(targetSheet.Rows(CStr(GetOwnerAt(56528)) & CStr(info.StartRow - 1)))
                                pasted = True
                            End If

                            ' dataRowCount counts the rows written for this key and positions the
                            ' trailing block; it stays 0 when the key has no rows on this sheet.
                            Dim dataRowCount As Integer = 0

                            ' Data rows that belong to the current key
                            If rowsMap.Keys.Contains(currentKey) Then
                                PrepareWorkbook(targetBook)
                                EnsureTargetSheet(targetBook, targetSheet, sheetName)
                                ' Range.Value returns a 1-based 2-D array for a multi-cell range
                                ' but a scalar for one cell. The single-cell case therefore fills
                                ' index (1,1) of this preallocated array. For example, with
                                ' StartRow = EndRow = 5 and EndColumn 1, the bounds are (0..1,
                                ' 0..1) and (1,1) is valid.
                                Dim sourceData(info.EndRow - info.StartRow + 1, info.EndColumn) As Object
                                If info.EndRow = info.StartRow AndAlso info.EndColumn = 1 Then
                                    sourceData(1, 1) = CallByName(srcSheet.Cells(info.StartRow, 1), CStr(GetOwnerAt(21678)), CallType.Get)
                                Else
                                    sourceData = srcSheet.Range(srcSheet.Cells(info.StartRow, 1), srcSheet.Cells(info.EndRow, info.EndColumn)).Value
                                End If

                                ' rowSpec is a comma-separated list of row offsets counted from
                                ' StartRow. An empty spec skips the rest of this sheet for the
                                ' key, even though its header rows may already be pasted.
                                Dim rowSpec As String = rowsMap(currentKey)
                                If rowSpec = "" Then Continue For

                                ' values is 0-based, with one row per listed offset. For example,
                                ' "2,5" with StartRow 4 and EndColumn 3 gives values(0..1, 0..2):
                                ' row 0 comes from sourceData(2,·), which is sheet row 5, row 1
                                ' from sourceData(5,·), and firstDataRow becomes 4 + 2 - 1 = 5.
                                Dim values(rowSpec.Split(","c).Length - 1, info.EndColumn - 1) As Object
                                Dim firstDataRow As Integer = 0
                                Dim parts As String() = rowSpec.Split(","c)
                                For partIndex As Integer = 0 To parts.Length - 1
                                    Dim part As String = parts(partIndex)
                                    dataRowCount = dataRowCount + 1
                                    ' Only the first listed offset sets firstDataRow; its
                                    ' formatting is used for every data row when copyFormat is
                                    ' off.
                                    If firstDataRow = 0 Then
                                        firstDataRow = CInt(info.StartRow + CDbl(part) - 1)
                                    End If
                                    For col As Integer = 1 To info.EndColumn
                                        values(dataRowCount - 1, col - 1) = ExcelHelper.ReadCellValue(sourceData(CInt(CDbl(part)), col), True, False)
                                    Next
                                    ' With copyFormat on, each source row's formatting, validation
                                    ' and column widths are pasted onto the next packed target
                                    ' row, StartRow + dataRowCount - 1. A failure calls
                                    ' RestoreExcelState and moves on to the next row.
                                    If copyFormat Then
                                        Try
                                            Dim formatRow As Integer = CInt(info.StartRow + CDbl(part) - 1)
                                            CallByName(srcSheet.Rows(formatRow), ResourceStrings.StringTable.GetString(212890), CallType.Method)
                                            Dim targetRow As Object = targetSheet.Rows(info.StartRow + dataRowCount - 1)
                                            CallByName(targetRow, ResourceStrings.StringTable.GetString(38120), CallType.Method, Excel.XlPasteType.xlPasteFormats)
                                            CallByName(targetRow, ResourceStrings.StringTable.GetString(38120), CallType.Method, Excel.XlPasteType.xlPasteValidation)
                                            CallByName(targetRow, ResourceStrings.StringTable.GetString(38120), CallType.Method, Excel.XlPasteType.xlPasteColumnWidths)
                                            CallByName(targetRow, ResourceStrings.StringTable.GetString(38530), CallType.Let, False)
                                            targetRow = Nothing
                                        Catch ex As Exception
                                            AddinGlobals.RestoreExcelState()
                                        End Try
                                    End If
                                Next

                                ' The target range has the same shape as values, rows StartRow to
                                ' StartRow + dataRowCount - 1 and columns 1 to EndColumn, so the
                                ' single assignment below fills it exactly.
                                Dim dataRange As Excel.Range = targetSheet.Range(targetSheet.Cells(info.StartRow, 1), targetSheet.Cells(info.StartRow + dataRowCount - 1, info.EndColumn))
                                ' With copyFormat off, one PasteSpecial pass applies the first
                                ' data row's formatting to all the packed rows at once.
                                If Not copyFormat Then
                                    Try
                                        CallByName(srcSheet.Rows(firstDataRow), ResourceStrings.StringTable.GetString(212890), CallType.Method)
                                        dataRange.EntireRow.PasteSpecial(Excel.XlPasteType.xlPasteFormats)
                                        dataRange.EntireRow.PasteSpecial(Excel.XlPasteType.xlPasteValidation)
                                        dataRange.EntireRow.PasteSpecial(Excel.XlPasteType.xlPasteColumnWidths)
                                        dataRange.EntireRow.Hidden = False
                                    Catch ex As Exception
                                        RunCleanup()
                                    End Try
                                End If
                                dataRange.Value = values
                                pasted = True
                            End If

                            ' Rows below the data block
                            If info.StartColumn > info.EndRow Then
                                PrepareWorkbook(targetBook)
                                EnsureTargetSheet(targetBook, targetSheet, sheetName)
                                ' In this branch, StartColumn is used as the last source row of
                                ' the trailing block. For example, with EndRow 20, StartColumn 23,
                                ' StartRow 4 and 2 data rows, source rows 21 to 23 are pasted
                                ' starting at target row 6.
                                CallByName(srcSheet.Rows(CStr(info.EndRow + 1) & ResourceStrings.StringTable.GetString(8970) & CStr(info.StartColumn)), CStr(GetOwnerAt(13302)), CallType.Method)
                                targetSheet.Paste(targetSheet.Rows(CStr(info.StartRow + dataRowCount)))
                                pasted = True
                                Dim hiddenRows As Excel.Range = Nothing
                                Dim hiddenSheet As Excel.Worksheet = targetSheet
                                ' Target rows whose property read through resource 38530 is True
                                ' are gathered with Union and deleted in one call, so earlier
                                ' deletions do not shift the rows still being checked.
                                For rowIndex As Integer = info.StartRow + dataRowCount To info.StartRow + dataRowCount + (info.StartColumn - info.EndRow)
                                    If CBool(CallByName(hiddenSheet.Rows(rowIndex), ResourceStrings.StringTable.GetString(38530), CallType.Get)) Then
                                        If hiddenRows Is Nothing Then
                                            hiddenRows = CType(hiddenSheet.Rows(rowIndex), Excel.Range)
                                        Else
                                            hiddenRows = AddinGlobals.ExcelApp.Union(hiddenRows, CType(hiddenSheet.Rows(rowIndex), Excel.Range))
                                        End If
                                    End If
                                Next
                                If hiddenRows IsNot Nothing Then
                                    hiddenRows.Delete()
                                End If
                                hiddenSheet = Nothing
                            End If

                            ' Errors from this call are ignored, so a failure here cannot stop the
                            ' save.
                            If pasted Then
                                Try
                                    CallByName(targetSheet.Cells(1), CStr(GetOwnerAt(13336)), CallType.Method)
                                Catch ex As Exception
                                End Try
                            End If

                            If targetSheet IsNot Nothing Then
                                ' Gridlines are set on the active window, not on targetSheet
                                ' directly, and page setup is copied from the source sheet.
                                AddinGlobals.ExcelApp.ActiveWindow.DisplayGridlines = info.DisplayGridlines
                                CopyPageSetup(srcSheet, targetSheet)
                            End If
                        End If

                        ' Copy mode is cleared after each sheet so the clipboard does not carry a
                        ' range into the next sheet's pastes.
                        AddinGlobals.ExcelApp.CutCopyMode = False
                    Next

                    ' FinalizeWorkbook is called even when no sheet contributed and targetBook is
                    ' still Nothing.
                    FinalizeWorkbook(targetBook)
                    ' In WPS, calculation is restored after each key's workbook is built and
                    ' before it is saved.
                    If AddinGlobals.IsWpsHost Then
                        AddinGlobals.ExcelApp.Calculation = calculationMode
                    End If

                    If folder <> "" Then
                        If targetBook IsNot Nothing Then
                            ' The default name is the folder, the sanitized key and the
                            ' GetOwnerAt(24422) suffix; an existing file sends the name through
                            ' ExtractTextChunk, and the template, if selected, replaces the name
                            ' using bookName, keyIndex + 1 and the key.
                            Dim fileName As String = ExcelHelper.SanitizeFileName(KeyList(keyIndex), "")
                            fileName = folder & fileName & CStr(GetOwnerAt(24422))
                            If File.Exists(fileName) Then
                                fileName = ExcelHelper.ExtractTextChunk(fileName, False)
                            End If
                            If useNameTemplate Then
                                fileName = FileNameForm.SetFileName(fileName, bookName, keyIndex + 1, KeyList(keyIndex), "")
                            End If
                            ' savedCount counts only workbooks actually saved, so keys that
                            ' produced no workbook are not included in the final total.
                            targetBook.SaveAs(fileName)
                            savedCount = savedCount + 1
                            targetBook.Close(False)
                        End If
                    End If
                Next

                ' On normal completion, calculation and screen updating are restored and the
                ' source workbook is activated again, since the new workbooks took the active
                ' position.
                SetPreviewControlsEnabled(False)
                AddinGlobals.ExcelApp.Calculation = calculationMode
                AddinGlobals.ExcelApp.ScreenUpdating = True
                sourceBook.Activate()
                MsgBox(CStr(GetOwnerAt(425244)) & savedCount, MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
            Catch ex As Exception
                ' The captured calculationMode is not used on this path; restoring Excel's state
                ' is left to RestoreExcelState.
                SetPreviewControlsEnabled(False)
                AddinGlobals.RestoreExcelState()
            End Try
        End Sub

    End Class
End Namespace
