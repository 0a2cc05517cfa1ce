Imports System.IO
Imports Microsoft.Office.Interop

Namespace EXCEL必备工具箱
Partial Public Class TableMergeForm
    Inherits System.Windows.Forms.Form

    Private Sub 生成文档1(sender As Object, e As EventArgs)
        Dim sourceSheet As Excel.Worksheet
        Dim optionForm As OptionSelectionState
        Dim headerRow As Integer
        Dim outputRow As Integer
        Dim endRowSetting As Integer
        Dim skipTailRows As Boolean
        Dim useFullPath As Boolean
        Dim addBlankRow As Boolean
        Dim sourceName As String
        Dim summarySheet As Excel.Worksheet
        Dim fileName As String
        Dim headerText As String
        Dim cellValue As Object
        Dim headers As List(Of String)
        Dim fileCounts As Dictionary(Of String, Integer)
        Dim openedCounts As Dictionary(Of String, Integer)
        Dim openWorkbookNames As List(Of String)
        Dim index As Integer
        Dim app As Excel.Application
        Dim sheetIndex As Integer
        Dim headerRange As Excel.Range
        Dim lastRow As Integer
        Dim lastColumn As Integer
        Dim hasHeader As Boolean
        Dim columnMap As Dictionary(Of Integer, Integer)
        Dim headerCell As Excel.Range
        Dim sourceValues As Object(,)
        Dim targetValues As Object(,)
        Dim rowCount As Integer
        Dim rowIndex As Integer
        Dim columnCount As Integer
        Dim columnIndex As Integer
        Dim resultSheet As Excel.Worksheet
        Dim sheetCount As Integer
        Dim lastFileIndex As Integer
        Dim targetRange As Excel.Range
        Dim sheetName As String
        Dim useActiveWorkbook As Boolean

        Try
            If ExcelExport.AddinGlobals.LastSheetName = "" Then
                RefreshSettings()
                If ExcelExport.AddinGlobals.LastSheetName = "" Then
                    Me.Close()
                    Dim tipForm As New ZCTIP
                    tipForm.ShowDialog()
                    Exit Sub
                End If
            End If
            If ExcelExport.AddinGlobals.LastSheetName = "" Then Exit Sub

            If ExcelExport.AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                ExcelExport.AddinGlobals.ExcelApp.Workbooks.Add()
            End If

            _activeWorkbook = ExcelExport.AddinGlobals.ExcelApp.ActiveWorkbook
            sourceSheet = ExcelExport.AddinGlobals.ExcelApp.ActiveSheet

            ' The summary sheet is added to this workbook, which cannot be done while its
            ' structure is protected.
            If _activeWorkbook.ProtectStructure Then
                MsgBox(ResourceStrings.StringTable.GetString(12860), MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(380))
                Exit Sub
            End If

            If sourceSheet.UsedRange.Address(, , Excel.XlReferenceStyle.xlA1) = ResourceStrings.StringTable.GetString(49302) And KZ_Option2.Checked Then
                CallByName(ExcelExport.AddinGlobals.ExcelApp.Cells(1, 1), ResourceStrings.StringTable.GetString(21678), CallType.Let, ResourceStrings.StringTable.GetString(7406))
            End If

            ' These are cleared so the selection dialog fills them again.
            ExcelExport.AddinGlobals.WorkbookPaths = Nothing
            ExcelExport.AddinGlobals.SheetTitles = Nothing
            ExcelExport.AddinGlobals.SelectionCache = Nothing

            optionForm = New OptionSelectionState
            optionForm.WjjCheck.Checked = KzWjjCheck.Checked
            optionForm.CzmlCheck.Checked = KzCzmlCheck.Checked
            optionForm.Option1_Checked = KZ_Option1.Checked
            optionForm.Option2_Checked = KZ_Option2.Checked
            ' Reset so that a dialog closed without a choice leaves 0 and ends the run.
            SelectedCount = 0
            optionForm.ShowDialog()
            SelectedCount = optionForm.SelectedCount
            If SelectedCount = 0 Then Exit Sub

            headerRow = CInt(KzNumberOne.Text)
            outputRow = 1
            endRowSetting = CInt(KzNumberTwo.Text)
            skipTailRows = CBool(IIf(KZ_Combo1.Text = ResourceStrings.StringTable.GetString(243700), True, False))
            useActiveWorkbook = KZ_Option1.Checked
            useFullPath = KzChkWjjBox.Checked
            addBlankRow = KZ_chkKH.Checked
            sourceName = ""
            sheetName = ""
            summarySheet = _activeWorkbook.Sheets.Add(_activeWorkbook.Sheets(1))
            fileName = ""
            headerText = ""
            cellValue = Nothing
            headers = New List(Of String)
            fileCounts = New Dictionary(Of String, Integer)
            openedCounts = New Dictionary(Of String, Integer)
            openWorkbookNames = Validation.ExcelHelper.GetOpenWorkbookNames(True)

            ' WorkbookPaths and SheetTitles are read as parallel arrays from index 1, one entry
            ' per chosen sheet. The same file can appear several times.
            lastFileIndex = UBound(ExcelExport.AddinGlobals.WorkbookPaths)
            For index = 1 To lastFileIndex
                fileName = ExcelExport.AddinGlobals.WorkbookPaths(index)
                If fileCounts.Keys.Contains(fileName) Then
                    fileCounts(fileName) += 1
                Else
                    fileCounts(fileName) = 1
                End If
            Next

            app = ExcelExport.AddinGlobals.ExcelApp
            app.ScreenUpdating = False
            ' Stops link-update prompts while source workbooks are opened.
            app.AskToUpdateLinks = False
            SetKzControlsEnabled(True)
            KZ_ProgressBar1.Value = 0
            KZ_ProgressBar1.Maximum = UBound(ExcelExport.AddinGlobals.SheetTitles)

            sheetCount = UBound(ExcelExport.AddinGlobals.SheetTitles)
            For sheetIndex = 1 To sheetCount
                KZ_ProgressBar1.Value += 1
                ' DoEvents lets a close request set _isClosing. Application settings are then
                ' restored before leaving.
                Application.DoEvents()
                If _isClosing Then
                    If openedCounts.ContainsKey(fileName) AndAlso openedCounts(fileName) < fileCounts(fileName) Then
                        _openedWorkbook.Close(False)
                    End If
                    ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                    ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
                    ExcelExport.AddinGlobals.ExcelApp.AskToUpdateLinks = True
                    Exit Sub
                End If

                fileName = ExcelExport.AddinGlobals.WorkbookPaths(sheetIndex)
                If useActiveWorkbook Then
                    _openedWorkbook = _activeWorkbook
                ElseIf openWorkbookNames.Contains(fileName) Then
                    _openedWorkbook = ExcelExport.AddinGlobals.ExcelApp.Workbooks(Path.GetFileName(fileName))
                ElseIf openedCounts.Keys.Contains(fileName) Then
                    openedCounts(fileName) += 1
                Else
                    openedCounts(fileName) = 1
                    _openedWorkbook = ExcelExport.AddinGlobals.ExcelApp.Workbooks.Open(fileName, False)
                    ' Switching TopMost brings the form back in front after Workbooks.Open.
                    Me.TopMost = True
                    Me.Activate()
                    Me.TopMost = False
                End If

                sourceSheet = _openedWorkbook.Sheets(ExcelExport.AddinGlobals.SheetTitles(sheetIndex))
                sourceName = CStr(IIf(useFullPath, fileName, Path.GetFileName(fileName)))
                sheetName = ExcelExport.AddinGlobals.SheetTitles(sheetIndex)
                headerRange = Nothing
                lastRow = Validation.ExcelHelper.GetLastRow(sourceSheet, 0)
                lastColumn = 0
                hasHeader = False
                columnMap = New Dictionary(Of Integer, Integer)

                ' With tail skipping, the setting counts back from the last row: last row 100 and
                ' setting 3 give 98. Otherwise the setting is a cap on the last row read.
                If skipTailRows Then
                    lastRow = lastRow - endRowSetting + 1
                ElseIf endRowSetting < lastRow Then
                    lastRow = endRowSetting
                End If

                ' A header is used only when at least one row lies below it.
                If lastRow > headerRow Then
                    headerRange = app.Intersect(sourceSheet.UsedRange, sourceSheet.Rows(headerRow))
                    If headerRange IsNot Nothing Then
                        hasHeader = True
                    End If
                End If

                If hasHeader Then
                    For Each headerCell In headerRange
                        cellValue = headerCell.Value
                        If cellValue IsNot Nothing Then
                            If Not IsError(cellValue) Then
                                headerText = CStr(cellValue)
                                ' Headers are shared across all sheets, so the same header text
                                ' from different sheets lands in one output column, and a new
                                ' header adds a column to the right.
                                If Not headers.Contains(headerText) Then
                                    headers.Add(headerText)
                                End If
                                ' Output column for this source column: the header's position in
                                ' the shared list, plus 1 for 1-based columns, plus 2 because
                                ' columns 1 and 2 hold the file and sheet name. The first header
                                ' found goes to column 3, the fourth to column 6.
                                columnMap(headerCell.Column) = headers.IndexOf(headerText) + 1 + 2
                            End If
                        End If
                    Next

                    If columnMap.Keys.Count > 0 Then
                        lastColumn = columnMap.Keys.ElementAtOrDefault(columnMap.Keys.Count - 1)
                    Else
                        ' A header row with no readable cells is handled like a sheet without a
                        ' header.
                        hasHeader = False
                    End If
                End If

                If hasHeader Then
                    headerRange = sourceSheet.Range(headerRange.Cells(1), sourceSheet.Cells(lastRow, lastColumn))
                    sourceValues = headerRange.Value
                    ' sourceValues includes the header row, so its data rows are written starting
                    ' just below outputRow. For example, a header and 10 data rows give a UBound
                    ' of 11 and fill rows outputRow+1 to outputRow+10.
                    targetRange = summarySheet.Range(summarySheet.Cells(outputRow + 1, 1), summarySheet.Cells(outputRow + UBound(sourceValues, 1) - 1, headers.Count + 2))
                    targetValues = Nothing
                    ' A one-cell Range.Value returns a scalar, not an array, so a 2-D array is
                    ' built here, and only element (1,1) is written back below.
                    If targetRange.Rows.Count = 1 AndAlso targetRange.Columns.Count = 1 Then
                        targetValues = New Object(1, 1) {}
                    Else
                        targetValues = targetRange.Value
                    End If

                    rowCount = UBound(sourceValues, 1)
                    For rowIndex = 2 To rowCount
                        ' rowIndex - 1 skips the header row, so source row 2 becomes target row 1.
                        targetValues(rowIndex - 1, 1) = sourceName
                        targetValues(rowIndex - 1, 2) = sheetName
                        columnCount = UBound(sourceValues, 2)
                        For columnIndex = 1 To columnCount
                            If columnMap.Keys.Contains(columnIndex + headerRange.Column - 1) Then
                                targetValues(rowIndex - 1, columnMap(columnIndex + headerRange.Column - 1)) = Validation.ExcelHelper.ReadCellValue(sourceValues(rowIndex, columnIndex), True, False)
                            End If
                        Next
                    Next

                    If targetRange.Rows.Count = 1 AndAlso targetRange.Columns.Count = 1 Then
                        targetRange.Value = targetValues(1, 1)
                    Else
                        targetRange.Value = targetValues
                    End If
                    targetRange.Value = targetValues
                    ' outputRow always points at the last row written. Row 1 is kept for the
                    ' combined headers.
                    outputRow = outputRow + UBound(sourceValues, 1) - 1
                Else
                    ' A sheet without a usable header still gets one row showing its file and
                    ' sheet name.
                    outputRow += 1
                    CallByName(summarySheet.Cells(outputRow, 1), ResourceStrings.StringTable.GetString(44630), CallType.Let, sourceName)
                    CallByName(summarySheet.Cells(outputRow, 2), ResourceStrings.StringTable.GetString(44630), CallType.Let, sheetName)
                End If

                If addBlankRow Then
                    outputRow += 1
                End If

                ' Workbooks that were already open are left open. One opened here is closed only
                ' after all of its selected sheets have been read, which is when its open count
                ' reaches its count in WorkbookPaths.
                If Not openWorkbookNames.Contains(fileName) Then
                    If openedCounts(fileName) = fileCounts(fileName) Then
                        _openedWorkbook.Close(False)
                    End If
                End If
            Next

            resultSheet = summarySheet
            ExcelExport.AddinGlobals.ExcelApp.ActiveWindow.DisplayGridlines = False
            resultSheet.Rows.RowHeight = 22
            If headers.Count > 0 Then
                _selectedRange = resultSheet.Range(resultSheet.Cells(1), resultSheet.Cells(outputRow, headers.Count + 2))
                _selectedRange.Borders.LineStyle = Excel.XlLineStyle.xlContinuous
                CallByName(resultSheet.Cells(1), ResourceStrings.StringTable.GetString(21678), CallType.Let, ResourceStrings.StringTable.GetString(247428))
                CallByName(resultSheet.Cells(2), ResourceStrings.StringTable.GetString(21678), CallType.Let, ResourceStrings.StringTable.GetString(247440))
            End If
            ' Combined headers go in row 1, starting at column 3.
            resultSheet.Range(resultSheet.Cells(1, 3), resultSheet.Cells(1, headers.Count + 2)).Value = headers.ToArray()
            CallByName(resultSheet.Rows(1), ResourceStrings.StringTable.GetString(37132), CallType.Let, Excel.XlConstants.xlCenter)
            CallByName(CallByName(resultSheet.Rows(1), ResourceStrings.StringTable.GetString(45356), CallType.Get), ResourceStrings.StringTable.GetString(45368), CallType.Let, True)
            ExcelExport.AddinGlobals.ExcelApp.ActiveWindow.SplitRow = 1
            ExcelExport.AddinGlobals.ExcelApp.ActiveWindow.FreezePanes = True
            resultSheet.Columns.AutoFit()
            ' If renaming fails, for example because the name is taken, the sheet keeps its
            ' default name.
            Try
                resultSheet.Name = ResourceStrings.StringTable.GetString(247452)
            Catch ex As Exception
            End Try
            resultSheet = Nothing

            app.ScreenUpdating = True
            app.AskToUpdateLinks = True
            SetKzControlsEnabled(False)
            app = Nothing

            If ExcelExport.AddinGlobals.IsInitialized Then
                SetKzControlsEnabled(False)
            Else
                Me.Close()
            End If

            MsgBox(ResourceStrings.StringTable.GetString(247466), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
            summarySheet.Activate()
        Catch ex As Exception
            ' On any error, the error is reported through ReportError.
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub
End Class
End Namespace
