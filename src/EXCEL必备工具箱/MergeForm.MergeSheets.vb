' Appends rows from a list of chosen workbooks onto the sheets of the active workbook, with one
' job in _mergeJobs for each destination sheet. MergeSheets first checks the environment, then
' gets and orders the file list through AddinGlobals.SelectionCache, then fills each job with its
' row window (StartRow, EndSetting, FromBottom) and a running DestRow. Each source file is opened
' or reused. Each job's rows are copied by value or through the clipboard below that job's
' DestRow, and DestRow then moves past the block so the next file lands underneath. A final pass
' over each destination sheet applies optional formatting and clearing, and writes the per-row
' source labels collected in sheetLabels during the copy.
Imports System.IO
Imports Microsoft.Office.Core
Imports Microsoft.VisualBasic.CompilerServices
Imports ExcelExport
Imports Validation
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class MergeForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Reads and changes the form field _mergeJobs, so DestRow and the other job values stay
        ''' set after the call returns. Each early exit before the copy starts puts the form back on
        ''' screen, except the registration and no-workbook exits, which close it.
        ''' </summary>
        Private Sub MergeSheets(sender As Object, e As EventArgs)
            Dim fromBottom As Boolean
            Dim index As Integer
            Dim srcBook As Excel.Workbook
            Dim srcSheet As Excel.Worksheet, destSheet As Excel.Worksheet
            Dim app As Excel.Application
            Dim allMatched As Boolean, hasBlocked As Boolean
            Dim sheetLabels As Dictionary(Of Integer, String)()
            Dim labels As Dictionary(Of Integer, String)
            Dim progress As 进度
            Dim protectConfirmed As Boolean
            Dim openFullNames As List(Of String), openNames As List(Of String)
            Dim colCount As Integer
            Dim fmtRange As Excel.Range
            Dim fileIdx As Integer, fileIndex As Integer
            Dim activeSheet As Excel.Worksheet
            Dim lastCol As Integer
            Dim labelSheet As Excel.Worksheet
            Dim keys As Integer()
            Dim keyIdx As Integer, lastRow As Integer, row As Integer, labelRow As Integer
            Dim hasNewFormat As Boolean
            Dim destBook As Excel.Workbook
            Dim startRow As Integer, endSetting As Integer

            ' Checks registration: if LastSheetName is blank, the registration data is loaded once
            ' and checked again; if it is still blank, the form closes and ZCTIP is shown instead.
            If AddinGlobals.LastSheetName = "" Then
                AddinGlobals.LoadRegistration()
                If AddinGlobals.LastSheetName = "" Then
                    Me.Close()
                    Call New ZCTIP().ShowDialog()
                    Exit Sub
                End If
            End If

            Try
                ' startRow is the first source row to copy. endSetting is either an absolute last
                ' row or a count from the bottom, depending on fromBottom.
                startRow = CInt(GetPhNumberOne(Me).Value)
                endSetting = CInt(GetPhNumberUpDown(Me).Value)
                ' fromBottom is True only when the combo text exactly equals the resource text;
                ' any other text, including an empty one, counts from the top.
                If GetPhComboOne(Me).Text <> CStr(GetResourceText(243700)) Then
                    fromBottom = False
                Else
                    fromBottom = True
                End If

                app = AddinGlobals.ExcelApp
                If app.Workbooks.Count = 0 Then
                    Me.Close()
                    MsgBox(StringResources.StringResources.GetString(661280), MsgBoxStyle.Information, GetResourceText(380))
                    Exit Sub
                End If

                destBook = app.ActiveWorkbook
                allMatched = True
                ' Stops at the first sheet whose nested property differs from the resource value.
                ' Only when every sheet matches is the run refused with a message.
                For index = 1 To GetSheetCount(app.Sheets)
                    If CallByName(CallByName(app.Sheets(index), GetResourceText(49280), CallType.Get), StringResources.StringResources.GetString(44612), CallType.Get) <> StringResources.StringResources.GetString(49302) Then
                        allMatched = False
                        Exit For
                    End If
                Next
                If allMatched Then
                    Me.Hide()
                    MsgBox(StringResources.StringResources.GetString(661314), MsgBoxStyle.Information, StringResources.StringResources.GetString(380))
                    Me.Show()
                    Exit Sub
                End If

                hasBlocked = False
                ' Refuses the run if any sheet of the active window's application reports the
                ' looked-up flag as True.
                For index = 1 To app.Sheets.Count
                    If CBool(CallByName(app.Sheets(index), GetResourceText(125408), CallType.Get)) Then
                        hasBlocked = True
                        Exit For
                    End If
                Next
                If hasBlocked Then
                    Me.Hide()
                    MsgBox(StringResources.StringResources.GetString(661354), MsgBoxStyle.Information, StringResources.StringResources.GetString(380))
                    Me.Show()
                    Exit Sub
                End If

                Me.Hide()
                ' The chosen files come back through AddinGlobals.SelectionCache, not as a return
                ' value. The two checkbox states are passed through unchanged.
                ExcelHelper.SelectWorkbookFiles(PH_cWJJ.Checked, GetPhCzml(Me).Checked, True, "", GetResourceText(28018), GetResourceText(24354))
                ' A cached value whose type name matches the resource text and that equals False
                ' is treated as a cancelled selection, so the form is simply shown again.
                If TypeName(AddinGlobals.SelectionCache) = StringResources.StringResources.GetString(39952) AndAlso AddinGlobals.SelectionCache = False Then
                    Me.Show()
                    Exit Sub
                End If
                ' Rejects a missing selection and a selection whose count property is zero.
                If AddinGlobals.SelectionCache Is Nothing OrElse CallByName(AddinGlobals.SelectionCache, StringResources.StringResources.GetString(39970), CallType.Get) = 0 Then
                    MsgBox(GetResourceText(39986), MsgBoxStyle.Information, StringResources.StringResources.GetString(380))
                    Me.Show()
                    Exit Sub
                End If

                ' A sheet with at most 65,536 rows uses the older grid. On that grid, any selected
                ' path whose last five characters, lowercased, equal the resource text blocks the
                ' whole run.
                If CType(AddinGlobals.ExcelApp.ActiveSheet, Excel.Worksheet).Rows.Count <= 65536 Then
                    hasNewFormat = False
                    ' SelectionCache is read from index 1 up to its upper bound throughout, so
                    ' element 0 is never used as a file.
                    For fileIdx = 1 To UBound(AddinGlobals.SelectionCache)
                        If Strings.Right(CStr(AddinGlobals.SelectionCache(fileIdx)), 5).ToLower() = CStr(GetResourceText(54920)) Then
                            hasNewFormat = True
                            Exit For
                        End If
                    Next
                    If hasNewFormat Then
                        MsgBox(StringResources.StringResources.GetString(661112), MsgBoxStyle.Critical, StringResources.StringResources.GetString(380))
                        Me.Show()
                        Exit Sub
                    End If
                End If

                Call New FileOrderForm().ShowDialog()
                ' FileOrderForm can rewrite SelectionCache. An upper bound of 0 means no file is
                ' left.
                If AddinGlobals.SelectionCache Is Nothing OrElse UBound(AddinGlobals.SelectionCache) = 0 Then
                    Me.Show()
                    Exit Sub
                End If

                System.Windows.Forms.Application.DoEvents()
                Me.Hide()
                If MsgBox(StringResources.StringResources.GetString(661426), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, GetResourceText(380)) <> MsgBoxResult.Yes Then
                    Me.Show()
                    Exit Sub
                End If

                ' The array gets indices 0 to Count, and only slots 1 to Count get a dictionary,
                ' matching the 1-based sheet positions used as job indices.
                ReDim sheetLabels(destBook.Sheets.Count)
                For index = 1 To GetSheetCount(destBook.Sheets)
                    sheetLabels(index) = New Dictionary(Of Integer, String)
                Next
                labels = New Dictionary(Of Integer, String)

                ' Gives every destination sheet the same window from the form controls. The job
                ' index is the sheet's position in destBook.
                If PH_FW1.Checked Then
                    For index = 1 To destBook.Sheets.Count
                        srcSheet = CType(destBook.Sheets(index), Excel.Worksheet)
                        _mergeJobs(index).StartRow = startRow
                        _mergeJobs(index).EndSetting = endSetting
                        _mergeJobs(index).FromBottom = fromBottom
                        If _mergeJobs(index).FromBottom Then
                            ' With FromBottom, DestRow is measured from the destination's last
                            ' row; for example, last row 100 and EndSetting 3 give DestRow 98, so
                            ' pasting starts at row 99. Without it, DestRow is EndSetting itself.
                            _mergeJobs(index).DestRow = ExcelHelper.GetLastRow(srcSheet, 0) - _mergeJobs(index).EndSetting + 1
                        End If
                        If Not _mergeJobs(index).FromBottom Then
                            _mergeJobs(index).DestRow = _mergeJobs(index).EndSetting
                        End If
                        _mergeJobs(index).SheetName = srcSheet.Name
                        ' Keeps the font name and size of column A at the start row. The final
                        ' formatting pass reapplies them when the all-style option is on.
                        _mergeJobs(index).FontName = CStr(CallByName(CallByName(srcSheet.Cells(startRow, 1), GetResourceText(45356), CallType.Get), StringResources.StringResources.GetString(8238), CallType.Get))
                        _mergeJobs(index).FontSize = CInt(CallByName(CallByName(srcSheet.Cells(startRow, 1), StringResources.StringResources.GetString(45356), CallType.Get), StringResources.StringResources.GetString(78046), CallType.Get))
                    Next
                End If

                ' Keeps any per-sheet settings already held in a job and fills them from the form
                ' only when the job's SheetName is blank. DestRow is recomputed either way.
                If GetPhFw2Option(Me).Checked Then
                    For index = 1 To destBook.Sheets.Count
                        srcSheet = CType(destBook.Sheets(index), Excel.Worksheet)
                        If _mergeJobs(index).SheetName = "" Then
                            _mergeJobs(index).SheetName = srcSheet.Name
                            _mergeJobs(index).StartRow = startRow
                            _mergeJobs(index).EndSetting = endSetting
                            _mergeJobs(index).FromBottom = fromBottom
                        End If
                        If _mergeJobs(index).FromBottom Then
                            _mergeJobs(index).DestRow = ExcelHelper.GetLastRow(srcSheet, 0) - _mergeJobs(index).EndSetting + 1
                        End If
                        If Not _mergeJobs(index).FromBottom Then
                            _mergeJobs(index).DestRow = _mergeJobs(index).EndSetting
                        End If
                        ' Uses the job's own StartRow, which may differ from the form value when
                        ' the job was set up earlier.
                        _mergeJobs(index).FontName = CStr(CallByName(CallByName(srcSheet.Cells(_mergeJobs(index).StartRow, 1), StringResources.StringResources.GetString(45356), CallType.Get), GetResourceText(8238), CallType.Get))
                        _mergeJobs(index).FontSize = CInt(CallByName(CallByName(srcSheet.Cells(_mergeJobs(index).StartRow, 1), StringResources.StringResources.GetString(45356), CallType.Get), StringResources.StringResources.GetString(78046), CallType.Get))
                    Next
                End If

                ' Alerts, screen updating and link prompts stay off for the whole run. They are
                ' restored on the protected-sheet cancel path, after the final pass, or by
                ' RestoreExcelState in the Catch.
                app.DisplayAlerts = False
                app.ScreenUpdating = False
                AddinGlobals.ExcelApp.AskToUpdateLinks = False
                progress = New 进度()
                progress.Show()
                System.Windows.Forms.Application.DoEvents()
                protectConfirmed = False
                ' Both lists are taken before any file is opened, so they hold only workbooks that
                ' were open before the run. Later they decide whether a source is reused and
                ' whether it is closed afterwards.
                openFullNames = ExcelHelper.GetOpenWorkbookNames(True)
                openNames = ExcelHelper.GetOpenWorkbookNames(False)

                For fileIndex = 1 To UBound(AddinGlobals.SelectionCache)
                    srcBook = Nothing
                    ' The destination workbook is skipped if it appears in the selection.
                    If AddinGlobals.SelectionCache(fileIndex) <> destBook.FullName Then
                        ' A file already open under the same full path is reused by its file name
                        ' instead of being opened again.
                        If openFullNames.Contains(CStr(AddinGlobals.SelectionCache(fileIndex))) Then
                            srcBook = AddinGlobals.ExcelApp.Workbooks(Path.GetFileName(CStr(AddinGlobals.SelectionCache(fileIndex))))
                        ElseIf openNames.Contains(Path.GetFileName(CStr(AddinGlobals.SelectionCache(fileIndex)))) Then
                            ' Another open workbook has the same file name but a different path;
                            ' the file is reported and skipped, since Excel cannot hold two
                            ' workbooks with one name.
                            MsgBox(StringResources.StringResources.GetString(28108) & IIf(AddinGlobals.IsWpsHost, GetResourceText(28132), StringResources.StringResources.GetString(28142)) & StringResources.StringResources.GetString(28156) & StringResources.StringResources.GetString(28186) & GetResourceText(28186) & GetResourceText(28194) & Path.GetFileName(CStr(AddinGlobals.SelectionCache(fileIndex))) & GetResourceText(28218) & AddinGlobals.SelectionCache(fileIndex) & StringResources.StringResources.GetString(28232), MsgBoxStyle.Critical, GetResourceText(380))
                            Continue For
                        Else
                            activeSheet = CType(AddinGlobals.ExcelApp.ActiveSheet, Excel.Worksheet)
                            ExcelHelper.PrepareSheet(activeSheet, True)
                            Try
                                ' The second argument of Workbooks.Open turns off link updating
                                ' for the opened source.
                                srcBook = AddinGlobals.ExcelApp.Workbooks.Open(CStr(AddinGlobals.SelectionCache(fileIndex)), False)
                            Catch ex As Exception
                                ' A failed open skips the file. RefreshMacroState runs unless the
                                ' error text contains the resource text.
                                If Not ex.Message.Contains(StringResources.StringResources.GetString(13168)) Then
                                    RefreshMacroState()
                                End If
                                Continue For
                            End Try
                        End If

                        If srcBook Is Nothing Then
                            If Not ExcelHelper.CheckWorkbookPath(srcBook, destBook.FullName, CStr(AddinGlobals.SelectionCache(fileIndex))) Then
                                Continue For
                            End If
                        End If

                        ' When several sheets are grouped in the active window, a method named by
                        ' resource text is called on the first of them before copying starts.
                        If GetSheetCount(AddinGlobals.ExcelApp.ActiveWindow.SelectedSheets) > 1 Then
                            CallByName(AddinGlobals.ExcelApp.ActiveWindow.SelectedSheets(1), StringResources.StringResources.GetString(14878), CallType.Method)
                        End If

                        ' Each job's index is also the position of its destination sheet. Source
                        ' sheets are found by the job's SheetName instead.
                        For index = 1 To UBound(_mergeJobs)
                            GetProgressValue(progress).Text = srcBook.Name
                            progress.StatusLabel.Text = _mergeJobs(index).SheetName
                            System.Windows.Forms.Application.DoEvents()
                            ' A source workbook without the job's sheet is reported, and only that
                            ' job is skipped for this file.
                            If Not HasSHeet(srcBook, _mergeJobs(index).SheetName) Then
                                MsgBox(srcBook.Name & CStr(GetResourceText(661612)) & _mergeJobs(index).SheetName & StringResources.StringResources.GetString(661622), MsgBoxStyle.Information, StringResources.StringResources.GetString(380))
                                Continue For
                            End If

                            srcSheet = CType(srcBook.Sheets(_mergeJobs(index).SheetName), Excel.Worksheet)
                            destSheet = CType(destBook.Sheets(index), Excel.Worksheet)
                            ' SourceEndRow follows the same rule as DestRow but on the source
                            ' sheet. For example, source last row 50 with EndSetting 1 from the
                            ' bottom gives 50; EndSetting 40 from the top gives 40.
                            If _mergeJobs(index).FromBottom Then
                                _mergeJobs(index).SourceEndRow = ExcelHelper.GetLastRow(srcSheet, 0) - _mergeJobs(index).EndSetting + 1
                            End If
                            If Not _mergeJobs(index).FromBottom Then
                                _mergeJobs(index).SourceEndRow = _mergeJobs(index).EndSetting
                            End If
                            ' Jobs whose window is empty, with StartRow above SourceEndRow, copy
                            ' nothing and leave DestRow unchanged.
                            If _mergeJobs(index).StartRow > _mergeJobs(index).SourceEndRow Then Continue For

                            If GetPhQzfzCheck(Me).Checked Then
                                lastCol = ExcelHelper.GetLastColumn(srcSheet)
                                ' Copies values straight from range to range, with no clipboard.
                                ' Both ranges are sized to the source's last column; with DestRow
                                ' 10, StartRow 2 and SourceEndRow 50, rows 11 to 59 receive the 49
                                ' source rows.
                                destSheet.Range(destSheet.Cells(_mergeJobs(index).DestRow + 1, 1), destSheet.Cells(_mergeJobs(index).DestRow + _mergeJobs(index).SourceEndRow - _mergeJobs(index).StartRow + 1, lastCol)).Value = srcSheet.Range(srcSheet.Cells(_mergeJobs(index).StartRow, 1), srcSheet.Cells(_mergeJobs(index).SourceEndRow, lastCol)).Value
                            Else
                                If GetPhQxsxCheck(Me).Checked Then
                                    ' A protected source sheet triggers one confirmation for the
                                    ' whole run; after a Yes, later protected sheets are not asked
                                    ' about again. A No restores the Excel settings, closes only a
                                    ' source this run opened, and exits.
                                    If srcSheet.ProtectContents Then
                                        If Not protectConfirmed Then
                                            If MsgBox(GetResourceText(92354) & CallByName(srcSheet.Parent, StringResources.StringResources.GetString(43576), CallType.Get) & StringResources.StringResources.GetString(245536) & srcSheet.Name & GetResourceText(245542) & GetResourceText(28186) & StringResources.StringResources.GetString(28186) & GetResourceText(245596), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, StringResources.StringResources.GetString(380)) = MsgBoxResult.No Then
                                                AddinGlobals.ExcelApp.DisplayAlerts = True
                                                AddinGlobals.ExcelApp.ScreenUpdating = True
                                                AddinGlobals.ExcelApp.AskToUpdateLinks = True
                                                If Not openFullNames.Contains(CStr(AddinGlobals.SelectionCache(fileIndex))) Then srcBook.Close(False)
                                                progress.Close()
                                                Me.Show()
                                                Exit Sub
                                            End If
                                            protectConfirmed = True
                                        End If
                                    Else
                                        ' An active filter is cleared first. Then a row property
                                        ' named by resource text is set to False on the copy
                                        ' window, which affects only the source copy that is
                                        ' closed unsaved.
                                        If srcSheet.FilterMode Then
                                            ShowAllSheetData(srcSheet)
                                        End If
                                        CallByName(srcSheet.Rows(CStr(_mergeJobs(index).StartRow) & CStr(GetResourceText(8970)) & CStr(_mergeJobs(index).SourceEndRow)), StringResources.StringResources.GetString(38530), CallType.Let, False)
                                    End If
                                End If
                                ' Copies whole source rows through the clipboard and pastes them
                                ' into the same number of whole rows starting at DestRow + 1.
                                CallByName(srcSheet.Rows(CStr(_mergeJobs(index).StartRow) & StringResources.StringResources.GetString(8970) & CStr(_mergeJobs(index).SourceEndRow)), StringResources.StringResources.GetString(13302), CallType.Method)
                                destSheet.Paste(destSheet.Rows(CStr(_mergeJobs(index).DestRow + 1) & CStr(GetResourceText(8970)) & CStr(_mergeJobs(index).DestRow + _mergeJobs(index).SourceEndRow - _mergeJobs(index).StartRow + 1)))
                            End If

                            ' Re-pastes the still-live clipboard contents over the pasted rows as
                            ' values and number formats. It must run before CutCopyMode is
                            ' cleared, and it is skipped on the value-copy path, which never used
                            ' the clipboard.
                            If GetPhNoFormulaCheck(Me).Checked Then
                                If Not GetPhQzfzCheck(Me).Checked Then
                                    NewLateBinding.LateCall(destSheet.Rows(CStr(_mergeJobs(index).DestRow + 1) & StringResources.StringResources.GetString(8970) & CStr(_mergeJobs(index).DestRow + _mergeJobs(index).SourceEndRow - _mergeJobs(index).StartRow + 1)), Nothing, CStr(GetResourceText(38120)), New Object() {Excel.XlPasteType.xlPasteValuesAndNumberFormats}, New String() {StringResources.StringResources.GetString(38148)}, Nothing, Nothing, True)
                                End If
                            End If
                            AddinGlobals.ExcelApp.CutCopyMode = False

                            If GetPhCheckBox3(Me).Checked Then
                                ' Removes any object already attached to the first pasted cell
                                ' before a new one is added with the source workbook details, one
                                ' item per line.
                                If CallByName(destSheet.Cells(_mergeJobs(index).DestRow + 1, 1), GetResourceText(245618), CallType.Get) IsNot Nothing Then
                                    CallByName(CallByName(destSheet.Cells(_mergeJobs(index).DestRow + 1, 1), StringResources.StringResources.GetString(245618), CallType.Get), GetResourceText(38084), CallType.Method)
                                End If
                                NewLateBinding.LateCall(destSheet.Cells(_mergeJobs(index).DestRow + 1, 1), Nothing, StringResources.StringResources.GetString(12426), New Object() {StringResources.StringResources.GetString(245636) + CallByName(srcSheet.Parent, GetResourceText(8238), CallType.Get) + ControlChars.Lf + GetResourceText(245652) + CallByName(srcSheet.Parent, StringResources.StringResources.GetString(245668), CallType.Get) + ControlChars.Lf + StringResources.StringResources.GetString(245680) + srcSheet.Name}, New String() {CStr(GetResourceText(10214))}, Nothing, Nothing, True)
                                ' Scales the attached shape from its top-left corner by 4.5 and
                                ' 0.7 along its two dimensions.
                                CallByName(CallByName(CallByName(destSheet.Cells(_mergeJobs(index).DestRow + 1, 1), StringResources.StringResources.GetString(245618), CallType.Get), GetResourceText(245698), CallType.Get), StringResources.StringResources.GetString(245712), CallType.Method, 4.5, MsoTriState.msoFalse, MsoScaleFrom.msoScaleFromTopLeft)
                                CallByName(CallByName(CallByName(destSheet.Cells(_mergeJobs(index).DestRow + 1, 1), GetResourceText(245618), CallType.Get), StringResources.StringResources.GetString(245698), CallType.Get), StringResources.StringResources.GetString(245736), CallType.Method, 0.7, MsoTriState.msoFalse, MsoScaleFrom.msoScaleFromTopLeft)
                            End If

                            If GetPhCheck4(Me).Checked Then
                                ' Writes a source heading in column A at DestRow + 1 after calling
                                ' a row method there. DestRow then moves two rows further than the
                                ' copied block alone would move it.
                                CallByName(destSheet.Rows(_mergeJobs(index).DestRow + 1), StringResources.StringResources.GetString(129166), CallType.Method)
                                CallByName(destSheet.Cells(_mergeJobs(index).DestRow + 1, 1), StringResources.StringResources.GetString(44630), CallType.Let, StringResources.StringResources.GetString(661550) + CallByName(srcSheet.Parent, StringResources.StringResources.GetString(8238), CallType.Get) + StringResources.StringResources.GetString(28186) + GetResourceText(661570) + CallByName(srcSheet.Parent, StringResources.StringResources.GetString(245668), CallType.Get) + StringResources.StringResources.GetString(28186) + StringResources.StringResources.GetString(661590) + srcSheet.Name)
                                CallByName(destSheet.Cells(_mergeJobs(index).DestRow + 1, 1), GetResourceText(245800), CallType.Let, False)
                                CallByName(destSheet.Cells(_mergeJobs(index).DestRow + 1, 1), StringResources.StringResources.GetString(245820), CallType.Let, False)
                                _mergeJobs(index).DestRow = _mergeJobs(index).DestRow + 2
                            End If

                            ' Records a label keyed by the first row of this block: the heading
                            ' row (DestRow - 1 after the +2 step) when headings are on, otherwise
                            ' DestRow + 1. Dictionary.Add throws on a repeated row, and the outer
                            ' Catch ends the run.
                            If PH_Check5.Checked Then
                                If GetPhCheck4(Me).Checked Then
                                    sheetLabels(index).Add(_mergeJobs(index).DestRow - 1, CStr(StringResources.StringResources.GetString(245636) & CallByName(srcSheet.Parent, GetResourceText(8238), CallType.Get) & (GetResourceText(245762) + CallByName(srcSheet.Parent, GetResourceText(245668), CallType.Get)) & GetResourceText(245780) & srcSheet.Name))
                                Else
                                    sheetLabels(index).Add(_mergeJobs(index).DestRow + 1, CStr(StringResources.StringResources.GetString(245636) & CallByName(srcSheet.Parent, StringResources.StringResources.GetString(8238), CallType.Get) & (StringResources.StringResources.GetString(245762) + CallByName(srcSheet.Parent, StringResources.StringResources.GetString(245668), CallType.Get)) & StringResources.StringResources.GetString(245780) & srcSheet.Name))
                                End If
                            End If

                            ' Moves DestRow past the block of SourceEndRow - StartRow + 1 rows;
                            ' for example, 10 plus 49 rows gives 59, so the next file starts at
                            ' row 60.
                            _mergeJobs(index).DestRow = _mergeJobs(index).DestRow + _mergeJobs(index).SourceEndRow - _mergeJobs(index).StartRow + 1
                        Next

                        ' Clears the clipboard once per file, after all of that file's jobs.
                        Clipboard.Clear()
                        ' The source closes without saving, so unhidden rows and cleared filters
                        ' are discarded. A workbook that was already open before the run is left
                        ' open.
                        If Not openFullNames.Contains(CStr(AddinGlobals.SelectionCache(fileIndex))) Then srcBook.Close(False)
                    End If
                Next

                ' Runs once per destination sheet after every file has been processed, so these
                ' steps see all appended rows.
                For index = 1 To UBound(_mergeJobs)
                    If PlaceholderQzfzCheck.Checked Then
                        activeSheet = CType(destBook.Sheets(index), Excel.Worksheet)
                        ExcelHelper.ReplaceCellValues(activeSheet)
                    End If

                    If PH_AllStyle.Checked Then
                        destSheet = CType(destBook.Sheets(index), Excel.Worksheet)
                        ' The value from GetUsedRowCount is used as the last column of the range
                        ' to format.
                        colCount = GetUsedRowCount(destSheet)
                        If colCount > 0 AndAlso _mergeJobs(index).StartRow > 0 AndAlso _mergeJobs(index).DestRow > 0 Then
                            ' Formats from the job's StartRow down to its final DestRow, which is
                            ' the last row written for that sheet. The range is skipped when any
                            ' bound is zero.
                            fmtRange = destSheet.Range(destSheet.Cells(_mergeJobs(index).StartRow, 1), destSheet.Cells(_mergeJobs(index).DestRow, colCount))
                            fmtRange.ClearFormats()
                            If _mergeJobs(index).FontName <> "" Then
                                fmtRange.Font.Name = _mergeJobs(index).FontName
                            End If
                            If _mergeJobs(index).FontSize > 0 Then
                                fmtRange.Font.Size = _mergeJobs(index).FontSize
                            End If
                            fmtRange.Borders.LineStyle = Excel.XlLineStyle.xlContinuous
                            fmtRange.Borders.Weight = Excel.XlBorderWeight.xlThin
                        End If
                    End If

                    ' Clears the formats of every cell on the sheet, not just the appended rows.
                    ' It is skipped when values were copied directly.
                    If GetPhNoFormatCheck(Me).Checked Then
                        If Not GetPhQzfzCheck(Me).Checked Then
                            destSheet = CType(destBook.Sheets(index), Excel.Worksheet)
                            destSheet.Cells.ClearFormats()
                        End If
                    End If

                    If PH_Check5.Checked Then
                        destSheet = CType(destBook.Sheets(index), Excel.Worksheet)
                        labelSheet = destSheet
                        ' Labels are written only for sheets that received at least one recorded
                        ' block.
                        If sheetLabels(index).Keys.Count > 0 Then
                            CallByName(labelSheet.Columns(GetResourceText(129954)), StringResources.StringResources.GetString(124172), CallType.Method)
                            CallByName(labelSheet.Columns(GetResourceText(129954)), GetResourceText(12460), CallType.Let, 50)
                            CallByName(CallByName(labelSheet.Columns(GetResourceText(129954)), GetResourceText(45356), CallType.Get), StringResources.StringResources.GetString(78046), CallType.Let, 10)
                            ' Keys come out in the order they were added, and that order rises
                            ' with the rows because DestRow only grows within a sheet. The walk
                            ' below relies on this.
                            keys = sheetLabels(index).Keys.ToArray
                            keyIdx = 0
                            ' lastRow is the last used row: a used range of 80 rows starting at
                            ' row 3 gives 3 + 80 - 1 = 82.
                            lastRow = CInt(labelSheet.UsedRange.Rows.Count + CallByName(labelSheet.UsedRange.Rows(1), StringResources.StringResources.GetString(43732), CallType.Get) - 1)
                            ' Rows from StartRow up to the row just before the first key hold the
                            ' sheet's own data, so they get the destination workbook and sheet as
                            ' their label.
                            For row = _mergeJobs(index).StartRow To keys(0) - 1
                                CallByName(labelSheet.Cells(row, 1), StringResources.StringResources.GetString(44630), CallType.Let, StringResources.StringResources.GetString(245636) & CallByName(destSheet.Parent, GetResourceText(8238), CallType.Get) & StringResources.StringResources.GetString(245780) & destSheet.Name)
                            Next
                            ' Walks down from the first key and steps keyIdx forward each time a
                            ' row equals the next key. For example, keys 20 and 45 label rows 20
                            ' to 44 with the first file and rows 45 to lastRow with the second.
                            For labelRow = keys(keyIdx) To lastRow
                                If keyIdx < keys.Count - 1 Then
                                    If labelRow = keys(keyIdx + 1) Then
                                        keyIdx += 1
                                    End If
                                End If
                                labels = sheetLabels(index)
                                CallByName(labelSheet.Cells(labelRow, 1), GetResourceText(44630), CallType.Let, labels(keys(keyIdx)))
                            Next
                        End If
                        labelSheet = Nothing
                    End If
                Next

                ' Closes the progress window and restores the Excel settings that were turned off
                ' before the file loop.
                progress.Close()
                app.CutCopyMode = False
                app.DisplayAlerts = True
                app.ScreenUpdating = True
                AddinGlobals.ExcelApp.AskToUpdateLinks = True
                app = Nothing
                ' When AddinGlobals reports the add-in as not initialized, the form closes;
                ' otherwise it is shown again before the completion message.
                If Not AddinGlobals.IsInitialized Then
                    Me.Close()
                Else
                    Me.Show()
                End If
                MsgBox(StringResources.StringResources.GetString(661260), MsgBoxStyle.Information, GetResourceText(380))
                DebugTrace.Send(ErrorTextProvider.GetText())
            Catch ex As Exception
                ' Any error in the run lands here. RestoreExcelState is the only cleanup, and the
                ' error is not reported to the user.
                AddinGlobals.RestoreExcelState()
            End Try
        End Sub
    End Class
End Namespace
