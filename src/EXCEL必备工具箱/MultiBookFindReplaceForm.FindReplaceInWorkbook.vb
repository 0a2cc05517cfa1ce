Imports ExcelExport
Imports Validation
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class MultiBookFindReplaceForm
        Inherits Form

        Private Sub ProcessWorkbook(sender As Object, e As EventArgs)
            Dim lookIn, index, sheetIndex As Integer
            Dim targetText, sheetName As String
            Dim lookAt As Integer
            Dim cell As Excel.Range
            Dim firstAddress As String
            Dim reportSheet As Excel.Worksheet
            Dim reportRow As Integer
            Dim cellValue As Object
            Dim searchRange As Excel.Range
            Dim sheet As Excel.Worksheet
            Dim activeBook, book As Excel.Workbook
            Dim fillAll, unmergeAll, matchCase As Boolean
            Dim cellCount As Long
            Dim filePaths As String()
            Dim openNames As List(Of String)
            Dim filePath As String
            Dim openFileNames As List(Of String)
            Dim checkResult As String
            Dim areaCount As Integer
            Dim savedSheet As Excel.Worksheet
            Dim sheetCount As Integer
            Dim partReplace As Boolean
            Dim parentSheet As Excel.Worksheet
            Dim unionRange, firstCell As Excel.Range
            Dim found As Boolean
            Dim firstCellUnion As Excel.Range
            Dim askedMerge, replaced As Boolean
            Dim folderPath As String
            Dim currentSheet As Object
            Dim findOnly As Boolean

            Try
                ' When no last sheet name is set, settings are saved first. If the name is still
                ' empty after that, a dialog is shown and the run ends.
                If AddinGlobals.LastSheetName = "" Then
                    SaveSettings()
                    If AddinGlobals.LastSheetName = "" Then
                        MethodCaller.Bind(Me, MethodCaller.Close)
                        DialogShower.ShowDialog(New ZCTIP(), DialogShower.ShowDialogResult)
                        Exit Sub
                    End If
                End If

                findOnly = True
                ' The run is find-only unless the sender's named property equals the replace
                ' value. Replacing needs a Yes to the confirmation.
                If CallByName(sender, StringResources.StringResources.GetString(43576), CallType.Get) = DecodeText(584334) Then
                    findOnly = False
                End If
                If Not findOnly Then
                    If MsgBox(DecodeText(585818), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, StringResources.StringResources.GetString(380)) = MsgBoxResult.No Then Exit Sub
                End If

                lookIn = Excel.XlFindLookIn.xlValues
                If YI_RadioButton2.Checked Then lookIn = Excel.XlFindLookIn.xlFormulas
                targetText = ""
                sheetName = ""
                reportRow = 1
                searchRange = Nothing
                If YI_Pp.Checked Then
                    lookAt = Excel.XlLookAt.xlWhole
                Else
                    lookAt = Excel.XlLookAt.xlPart
                End If
                fillAll = YI_CheckBox4.Checked
                askedMerge = False
                unmergeAll = True
                matchCase = YiQfdxxCheck.Checked
                _sheetNameText = YI_Text2.Text
                _folderPathText = YI_Text3.Text

                ' Text to find is required unless the run is filling.
                If Not fillAll Then
                    If _sheetNameText = "" Then
                        MsgBox(StringResources.StringResources.GetString(585930), MsgBoxStyle.Critical, StringResources.StringResources.GetString(380))
                        YI_Text2.Focus()
                        Exit Sub
                    End If
                End If

                ' Filtering by sheet name needs a name to match.
                If YI_SheetR3.Checked Then
                    If YI_TextBox1.Text = "" Then
                        MsgBox(StringResources.StringResources.GetString(585956), MsgBoxStyle.Information, DecodeText(380))
                        YI_TextBox1.Focus()
                        Exit Sub
                    End If
                End If

                ' A workbook must exist so the report sheet has a home.
                If GetWorkbookCount(AddinGlobals.ExcelApp.Workbooks) = 0 Then AddinGlobals.ExcelApp.Workbooks.Add()
                activeBook = AddinGlobals.ExcelApp.ActiveWorkbook

                If YI_RangeR2.Checked Then
                    targetText = TextFunctions.GetMessageText(YI_TextBox2.Text, TextFunctions.Trimmed)
                    If targetText = "" Then
                        MsgBox(StringResources.StringResources.GetString(586002), MsgBoxStyle.Information, StringResources.StringResources.GetString(380))
                        YI_TextBox2.Focus()
                        Exit Sub
                    End If
                    ' A target range text longer than 256 characters is rejected before it is
                    ' checked.
                    If Len(targetText) > 256 Then
                        MsgBox(StringResources.StringResources.GetString(586072), MsgBoxStyle.Information, StringResources.StringResources.GetString(380))
                        YI_TextBox2.Focus()
                        Exit Sub
                    End If
                    ' An empty result from CheckTargetFormula rejects the range text. One other
                    ' result is rejected always, and a third only when filling.
                    checkResult = CheckTargetFormula(activeBook, targetText)
                    If checkResult = "" Then
                        MsgBox(DecodeText(586114), MsgBoxStyle.Information, StringResources.StringResources.GetString(380))
                        YI_TextBox2.Focus()
                        Exit Sub
                    End If
                    If checkResult = StringResources.StringResources.GetString(585698) Then
                        MsgBox(StringResources.StringResources.GetString(586162), MsgBoxStyle.Information, StringResources.StringResources.GetString(380))
                        YI_TextBox2.Focus()
                        Exit Sub
                    End If
                    If checkResult = StringResources.StringResources.GetString(585732) AndAlso fillAll Then
                        MsgBox(StringResources.StringResources.GetString(586200), MsgBoxStyle.Information, StringResources.StringResources.GetString(380))
                        YI_TextBox2.Focus()
                        Exit Sub
                    End If
                End If

                cellCount = 0
                If fillAll Then
                    ' Filling needs the typed-range mode. Otherwise the fill checkbox is turned
                    ' off and the run stops.
                    If Not YI_RangeR2.Checked Then
                        MsgBox(StringResources.StringResources.GetString(586374), MsgBoxStyle.Information, DecodeText(380))
                        BooleanSetter.Bind(YI_CheckBox4, False, BooleanSetter.Checked)
                        Exit Sub
                    End If
                    ' For the count only, the fill range is resolved on the active sheet of the
                    ' active workbook. Each target sheet resolves the address again later.
                    cell = CType(CallByName(activeBook.ActiveSheet, CStr(DecodeText(489660)), CallType.Get, YI_TextBox2.Text), Excel.Range)
                    areaCount = GetAreaCount(cell.Areas)
                    For index = 1 To areaCount
                        cellCount += GetRangeCount(cell.Areas(index).Rows) * cell.Areas(index).Columns.Count
                    Next
                    ' Cells are counted as rows times columns for each area. For example, A1:B3
                    ' plus D1 gives 3*2 + 1 = 7. More than 100 cells needs confirmation.
                    If cellCount > 100 Then
                        If MsgBox(StringResources.StringResources.GetString(586304) & cellCount & StringResources.StringResources.GetString(586342), MsgBoxStyle.YesNo Or MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
                    End If
                End If

                ExcelHelper.SelectWorkbookFiles(YI_RadioFold.Checked, GetYiSubfolderOption(Me).Checked, False, "", StringResources.StringResources.GetString(28018), CStr(DecodeText(24354)))
                ' A Boolean False in the cache means the file picker was cancelled. Nothing or a
                ' zero count means no files were chosen.
                If TypeName(AddinGlobals.SelectionCache) = StringResources.StringResources.GetString(39952) Then
                    If AddinGlobals.SelectionCache = False Then
                        MethodCaller.ApplyAction(Me, MethodCaller.Show)
                        Exit Sub
                    End If
                End If
                If AddinGlobals.SelectionCache Is Nothing OrElse CallByName(AddinGlobals.SelectionCache, CStr(DecodeText(39970)), CallType.Get) = 0 Then
                    MsgBox(DecodeText(586448), MsgBoxStyle.Information, DecodeText(380))
                    MethodCaller.ApplyAction(Me, MethodCaller.Show)
                    Exit Sub
                End If
                filePaths = CType(AddinGlobals.SelectionCache, String())
                ' The cache is cleared after it is copied, so a later run cannot pick up this
                ' selection.
                AddinGlobals.SelectionCache = Nothing

                ' The active sheet is reused as the report only if it already carries the report's
                ' name and header cells. Otherwise a new sheet is inserted before the first sheet.
                If CallByName(CallByName(activeBook.ActiveSheet, StringResources.StringResources.GetString(49280), CallType.Get), StringResources.StringResources.GetString(44612), CallType.Get) = StringResources.StringResources.GetString(49302) Then
                    reportSheet = CType(activeBook.ActiveSheet, Excel.Worksheet)
                Else
                    currentSheet = activeBook.ActiveSheet
                    If CallByName(currentSheet, CStr(DecodeText(8238)), CallType.Get) = DecodeText(377094) And
                        (TypeName(CallByName(currentSheet, CStr(DecodeText(125292)), CallType.Get, 1, 1)) = StringResources.StringResources.GetString(10292) AndAlso
                         CallByName(CallByName(currentSheet, StringResources.StringResources.GetString(125292), CallType.Get, 1, 1), CStr(DecodeText(44630)), CallType.Get) = DecodeText(26270)) And
                        (TypeName(CallByName(currentSheet, StringResources.StringResources.GetString(125292), CallType.Get, 1, 2)) = StringResources.StringResources.GetString(10292) AndAlso
                         CallByName(CallByName(currentSheet, CStr(DecodeText(125292)), CallType.Get, 1, 2), StringResources.StringResources.GetString(44630), CallType.Get) = StringResources.StringResources.GetString(86592)) And
                        (TypeName(CallByName(currentSheet, CStr(DecodeText(125292)), CallType.Get, 1, 3)) = CStr(DecodeText(10292)) AndAlso
                         CallByName(CallByName(currentSheet, StringResources.StringResources.GetString(125292), CallType.Get, 1, 3), StringResources.StringResources.GetString(44630), CallType.Get) = StringResources.StringResources.GetString(437490)) Then
                        reportSheet = CType(activeBook.ActiveSheet, Excel.Worksheet)
                    Else
                        reportSheet = CType(activeBook.Sheets.Add(activeBook.Sheets(1)), Excel.Worksheet)
                    End If
                End If

                With reportSheet
                    ' Renaming fails if another sheet already has the name. The error is ignored
                    ' and the sheet keeps its old name.
                    Try
                        .Name = StringResources.StringResources.GetString(377094)
                    Catch ex As Exception
                    End Try
                    ' Earlier report contents are erased. Rows are then numbered from 2, because
                    ' row 1 holds the headers.
                    .Cells.ClearContents()
                    CallByName(.Cells(1, 1), CStr(DecodeText(44630)), CallType.Let, StringResources.StringResources.GetString(26270))
                    CallByName(.Cells(1, 2), StringResources.StringResources.GetString(44630), CallType.Let, StringResources.StringResources.GetString(550276))
                    CallByName(.Cells(1, 3), CStr(DecodeText(44630)), CallType.Let, StringResources.StringResources.GetString(86592))
                    CallByName(.Cells(1, 4), CStr(DecodeText(44630)), CallType.Let, StringResources.StringResources.GetString(437490))
                    CallByName(.Cells(1, 5), StringResources.StringResources.GetString(44630), CallType.Let, StringResources.StringResources.GetString(198312))
                    CallByName(.Cells(1, 6), StringResources.StringResources.GetString(44630), CallType.Let, StringResources.StringResources.GetString(39480))
                    ' Column 7, the new value, exists only in replace mode. Its width is set only
                    ' in that mode too.
                    If Not findOnly Then
                        CallByName(.Cells(1, 7), StringResources.StringResources.GetString(44630), CallType.Let, StringResources.StringResources.GetString(586476))
                    End If
                    .Cells.Font.Name = DecodeText(5902)
                    .Cells.Font.Size = 9
                    .Cells.ShrinkToFit = True
                    CallByName(.Rows(StringResources.StringResources.GetString(206040)), CStr(DecodeText(37132)), CallType.Let, Excel.Constants.xlCenter)
                    .Rows.RowHeight = 18
                    CallByName(.Columns(1), StringResources.StringResources.GetString(12460), CallType.Let, 30)
                    CallByName(.Columns(2), CStr(DecodeText(12460)), CallType.Let, 30)
                    CallByName(.Columns(3), StringResources.StringResources.GetString(12460), CallType.Let, 22)
                    CallByName(.Columns(4), CStr(DecodeText(12460)), CallType.Let, 7)
                    CallByName(.Columns(5), CStr(DecodeText(12460)), CallType.Let, 25)
                    CallByName(.Columns(6), CStr(DecodeText(12460)), CallType.Let, 20)
                    If Not findOnly Then
                        CallByName(.Columns(7), StringResources.StringResources.GetString(12460), CallType.Let, 25)
                    End If
                    SetSplitRow(AddinGlobals.ExcelApp.ActiveWindow, 1)
                    ' Screen updating is on while panes are split and frozen, and is switched off
                    ' again before the files are processed.
                    AddinGlobals.ExcelApp.ScreenUpdating = True
                    SetFreezePanes(AddinGlobals.ExcelApp.ActiveWindow, True)
                End With

                ' Turning off alerts and link prompts keeps Open and Close(True) from stopping for
                ' questions. These settings are turned back on at the end and on each cancel exit.
                AddinGlobals.ExcelApp.DisplayAlerts = False
                AddinGlobals.ExcelApp.AskToUpdateLinks = False
                AddinGlobals.ExcelApp.ScreenUpdating = False
                SetYiControlsEnabled(True)
                YI_ProgressBar1.Value = 0
                ' The progress maximum is the number of chosen files. The bar moves once for each
                ' workbook that is actually processed.
                YI_ProgressBar1.Maximum = filePaths.Count()
                folderPath = ""
                openNames = ExcelHelper.GetOpenWorkbookNames(True)
                filePath = ""
                openFileNames = ExcelHelper.GetOpenWorkbookNames(False)

                For index = 0 To filePaths.Count() - 1
                    filePath = filePaths(index)
                    ' A workbook that is already open by full path is used as it is. It is not
                    ' opened again and not closed at the end.
                    If openNames.Contains(filePath) Then
                        book = AddinGlobals.ExcelApp.Workbooks(TextFunctions.GetMessageText(filePath, TextFunctions.GetFileName))
                    Else
                        ' If a different file with the same file name is already open, this one
                        ' cannot be opened alongside it. It is reported and skipped, and the
                        ' progress bar does not advance for it.
                        If openFileNames.Contains(TextFunctions.GetMessageText(filePath, TextFunctions.GetFileName)) Then
                            MsgBox(DecodeText(28108) & IIf(AddinGlobals.IsWpsHost, StringResources.StringResources.GetString(28132), StringResources.StringResources.GetString(28142)) & DecodeText(28156) & DecodeText(28186) & DecodeText(28186) & DecodeText(28194) & TextFunctions.GetMessageText(filePath, TextFunctions.GetFileName) & DecodeText(28218) & filePath & DecodeText(28232), MsgBoxStyle.Critical, StringResources.StringResources.GetString(380))
                            Continue For
                        End If
                        ' The active sheet is saved before Open makes another workbook active.
                        savedSheet = CType(AddinGlobals.ExcelApp.ActiveSheet, Excel.Worksheet)
                        ExcelHelper.SaveActiveSheet(savedSheet, True)
                        book = AddinGlobals.ExcelApp.Workbooks.Open(filePath, False)
                    End If

                    BooleanSetter.ApplyFormState(Me, True, BooleanSetter.TopMost)
                    MethodCaller.ApplyAction(Me, MethodCaller.Show)
                    BooleanSetter.ApplyFormState(Me, False, BooleanSetter.TopMost)
                    folderPath = book.Path
                    YI_ProgressBar1.Value += 1
                    YI_Ts1.Text = StringResources.StringResources.GetString(174468) & book.Name
                    YI_TS2.Text = StringResources.StringResources.GetString(245652) & folderPath
                    Application.DoEvents()
                    ' DoEvents lets the form's close request arrive. On cancel, the Excel settings
                    ' are restored but the current workbook is left open.
                    If _closeRequested Then
                        AddinGlobals.ExcelApp.ScreenUpdating = True
                        AddinGlobals.ExcelApp.DisplayAlerts = True
                        AddinGlobals.ExcelApp.AskToUpdateLinks = True
                        Exit Sub
                    End If

                    sheetCount = book.Worksheets.Count
                    For sheetIndex = 1 To sheetCount
                        sheet = book.Worksheets(sheetIndex)
                        sheetName = sheet.Name
                        ' The report sheet is skipped when its own workbook is being scanned, so
                        ' the report's own rows are never searched or overwritten.
                        If Not (book.Name = CallByName(reportSheet.Parent, StringResources.StringResources.GetString(43576), CallType.Get) AndAlso sheet.Name = reportSheet.Name) Then
                            If YI_SheetR2.Checked Then
                                ' Only the worksheet whose 1-based index equals Y1_N1.Value is
                                ' processed.
                                If sheetIndex <> Y1_N1.Value Then Continue For
                            End If
                            If YI_SheetR3.Checked Then
                                If YI_MH.Checked Then
                                    ' A partial sheet-name match uses a binary compare, so it is
                                    ' case-sensitive. A hit must appear somewhere in the sheet
                                    ' name.
                                    If InStr(sheetName, YI_TextBox1.Text, CompareMethod.Binary) <= 0 Then Continue For
                                Else
                                    If sheetName <> YI_TextBox1.Text Then Continue For
                                End If
                            End If

                            YI_Ts1.Text = StringResources.StringResources.GetString(174468) & book.Name & CStr(DecodeText(586490)) & sheetName
                            YI_TS2.Text = CStr(DecodeText(245652)) & folderPath
                            MethodCaller.ApplyAction(Me, MethodCaller.Show)
                            Application.DoEvents()
                            ' This is the same cancel check, made once per sheet, so a long run
                            ' can stop between sheets.
                            If _closeRequested Then
                                AddinGlobals.ExcelApp.ScreenUpdating = True
                                AddinGlobals.ExcelApp.DisplayAlerts = True
                                AddinGlobals.ExcelApp.AskToUpdateLinks = True
                                Exit Sub
                            End If

                            If Not findOnly Then
                                If YI_RangeR1.Checked Then
                                    ' A protected sheet in whole-sheet replace mode gets one
                                    ' flagged report row and is skipped. None of its cells are
                                    ' searched.
                                    If sheet.ProtectContents Then
                                        reportRow += 1
                                        With reportSheet
                                            CallByName(.Cells(reportRow, 1), CStr(DecodeText(44630)), CallType.Let, book.Name)
                                            CallByName(.Cells(reportRow, 2), CStr(DecodeText(44630)), CallType.Let, folderPath)
                                            CallByName(.Cells(reportRow, 3), StringResources.StringResources.GetString(44630), CallType.Let, sheetName)
                                            CallByName(.Cells(reportRow, 5), CStr(DecodeText(44630)), CallType.Let, StringResources.StringResources.GetString(586504))
                                            CallByName(CallByName(.Cells(reportRow, 5), StringResources.StringResources.GetString(45356), CallType.Get), StringResources.StringResources.GetString(17058), CallType.Let, 3)
                                        End With
                                        Continue For
                                    End If
                                End If
                            End If

                            If YI_RangeR1.Checked Then
                                searchRange = sheet.Cells
                            Else
                                ' If the typed range address does not resolve on this sheet, that
                                ' sheet gets a flagged row and is skipped. Other sheets still run.
                                Try
                                    searchRange = sheet.Range(YI_TextBox2.Text)
                                Catch ex As Exception
                                    reportRow += 1
                                    With reportSheet
                                        CallByName(.Cells(reportRow, 1), StringResources.StringResources.GetString(44630), CallType.Let, book.Name)
                                        CallByName(.Cells(reportRow, 2), StringResources.StringResources.GetString(44630), CallType.Let, folderPath)
                                        CallByName(.Cells(reportRow, 3), CStr(DecodeText(44630)), CallType.Let, sheetName)
                                        CallByName(.Cells(reportRow, 5), CStr(DecodeText(44630)), CallType.Let, DecodeText(586540))
                                        CallByName(CallByName(.Cells(reportRow, 5), CStr(DecodeText(45356)), CallType.Get), CStr(DecodeText(17058)), CallType.Let, 3)
                                    End With
                                    Continue For
                                End Try
                            End If

                            With searchRange
                                If fillAll Then
                                    For Each cell In searchRange
                                        reportRow += 1
                                        With reportSheet
                                            cellValue = cell.Value
                                            If IsFileLocked(cellValue) Then cellValue = ExcelHelper.ReadCellValue(cellValue, True, True)
                                            CallByName(.Cells(reportRow, 1), StringResources.StringResources.GetString(44630), CallType.Let, book.Name)
                                            CallByName(.Cells(reportRow, 2), CStr(DecodeText(44630)), CallType.Let, folderPath)
                                            CallByName(.Cells(reportRow, 3), StringResources.StringResources.GetString(44630), CallType.Let, sheetName)
                                            CallByName(.Cells(reportRow, 4), CStr(DecodeText(44630)), CallType.Let, cell.Address(False, False))
                                            Try
                                                ' A target in the same folder as the active workbook
                                                ' is linked by file name alone, and any other by
                                                ' full path. A link that fails to be added is
                                                ' skipped and the row is still written.
                                                reportSheet.Hyperlinks.Add(.Cells(reportRow, 4), CStr(IIf(activeBook.Path = book.Path, book.Name, book.FullName)), StringResources.StringResources.GetString(21076) & sheet.Name & StringResources.StringResources.GetString(43588) & cell.Address(False, False), , cell.Address(False, False))
                                            Catch ex As Exception
                                            End Try
                                            CallByName(.Cells(reportRow, 5), StringResources.StringResources.GetString(44630), CallType.Let, ExcelHelper.ReadCellValue(cellValue, True, True))
                                            targetText = CStr(cell.Formula)
                                            ' Column 6 gets the formula text only when the formula
                                            ' starts with the marker string.
                                            If Strings.Left(targetText, 1) = CStr(DecodeText(43628)) Then
                                                CallByName(.Cells(reportRow, 6), StringResources.StringResources.GetString(44630), CallType.Let, StringResources.StringResources.GetString(21076) & targetText)
                                            End If
                                            If Not findOnly Then
                                                If CBool(cell.MergeCells) Then
                                                    ' The merge question is asked once per run, with No
                                                    ' as the default. The answer is reused for every
                                                    ' later merged cell in every workbook.
                                                    If Not askedMerge Then
                                                        If MsgBox(DecodeText(586592), MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, StringResources.StringResources.GetString(380)) = MsgBoxResult.Yes Then
                                                            unmergeAll = True
                                                        Else
                                                            unmergeAll = False
                                                        End If
                                                        askedMerge = True
                                                    End If
                                                    If askedMerge Then
                                                        If unmergeAll Then
                                                            ' Yes unmerges the area and writes only into the hit
                                                            ' cell. No writes the value over the whole merge
                                                            ' area.
                                                            UnmergeRange(cell.MergeArea)
                                                            ' The fill value is _folderPathText, which holds
                                                            ' YI_Text3's text.
                                                            cell.Value = ExcelHelper.ReadCellValue(_folderPathText, True, True)
                                                            CallByName(.Cells(reportRow, 7), CStr(DecodeText(44630)), CallType.Let, ExcelHelper.ReadCellValue(_folderPathText, True, True))
                                                        Else
                                                            cell.MergeArea.Value = ExcelHelper.ReadCellValue(_folderPathText, True, True)
                                                            CallByName(.Cells(reportRow, 7), CStr(DecodeText(44630)), CallType.Let, ExcelHelper.ReadCellValue(_folderPathText, True, True))
                                                        End If
                                                    End If
                                                Else
                                                    cell.Value = ExcelHelper.ReadCellValue(_folderPathText, True, True)
                                                    CallByName(.Cells(reportRow, 7), CStr(DecodeText(44630)), CallType.Let, ExcelHelper.ReadCellValue(_folderPathText, True, True))
                                                End If
                                            End If
                                        End With
                                    Next
                                Else
                                    ' The search text is _sheetNameText, which holds YI_Text2's
                                    ' text. The search starts from the range's default start and
                                    ' moves forward.
                                    cell = .Find(_sheetNameText, , lookIn, lookAt, , Excel.XlSearchDirection.xlNext, matchCase)
                                    If cell IsNot Nothing Then
                                        ' The address of the first hit is kept as the loop's stop
                                        ' marker.
                                        firstAddress = cell.Address
                                        Do
                                            reportRow += 1
                                            With reportSheet
                                                cellValue = cell.Value
                                                If IsFileLocked(cellValue) Then cellValue = ExcelHelper.ReadCellValue(cellValue, True, True)
                                                CallByName(.Cells(reportRow, 1), StringResources.StringResources.GetString(44630), CallType.Let, book.Name)
                                                CallByName(.Cells(reportRow, 2), StringResources.StringResources.GetString(44630), CallType.Let, folderPath)
                                                CallByName(.Cells(reportRow, 3), CStr(DecodeText(44630)), CallType.Let, sheetName)
                                                CallByName(.Cells(reportRow, 4), StringResources.StringResources.GetString(44630), CallType.Let, cell.Address(False, False))
                                                Try
                                                    reportSheet.Hyperlinks.Add(.Cells(reportRow, 4), CStr(IIf(activeBook.Path = book.Path, book.Name, book.FullName)), StringResources.StringResources.GetString(21076) & sheet.Name & StringResources.StringResources.GetString(43588) & cell.Address(False, False), , cell.Address(False, False))
                                                Catch ex As Exception
                                                End Try
                                                CallByName(.Cells(reportRow, 5), StringResources.StringResources.GetString(44630), CallType.Let, ExcelHelper.ReadCellValue(cellValue, True, True))
                                                targetText = CStr(cell.Formula)
                                                If Strings.Left(targetText, 1) = StringResources.StringResources.GetString(43628) Then
                                                    CallByName(.Cells(reportRow, 6), CStr(DecodeText(44630)), CallType.Let, StringResources.StringResources.GetString(21076) & targetText)
                                                End If
                                                If Not findOnly Then
                                                    partReplace = False
                                                    parentSheet = CType(cell.Parent, Excel.Worksheet)
                                                    ' Replace gets the hit unioned with the sheet's
                                                    ' bottom-right cell, so the range it works on is the
                                                    ' hit plus that corner cell. The corner cell is
                                                    ' rewritten too if it holds the search text.
                                                    unionRange = AddinGlobals.ExcelApp.Union(cell, sheet.Cells(GetRangeCount(parentSheet.Rows), parentSheet.Columns.Count))
                                                    ' A formula search on a cell whose formula starts
                                                    ' with the marker edits the formula text through
                                                    ' Replace. Any other hit has its value overwritten
                                                    ' or partially replaced.
                                                    If lookIn = Excel.XlFindLookIn.xlFormulas AndAlso targetText.StartsWith(CStr(DecodeText(43628))) Then
                                                        unionRange.Replace(_sheetNameText, _folderPathText, lookAt, , matchCase)
                                                    ElseIf lookAt = Excel.XlLookAt.xlWhole Then
                                                        cell.Value = ExcelHelper.ReadCellValue(_folderPathText, True, True)
                                                    Else
                                                        ' For a partial match on values, the cell's value is
                                                        ' first written back through ReadCellValue. Replace
                                                        ' then edits what is actually stored. After Replace,
                                                        ' the value is re-read and written again.
                                                        cell.Value = ExcelHelper.ReadCellValue(cell.Value, True, True)
                                                        partReplace = True
                                                        unionRange.Replace(_sheetNameText, _folderPathText, Excel.XlLookAt.xlPart, , matchCase)
                                                    End If
                                                    cellValue = cell.Value
                                                    ' An empty cell reads as Nothing. Mapping it to ""
                                                    ' keeps the StartsWith and Len calls on the next
                                                    ' lines from failing.
                                                    If cellValue Is Nothing Then cellValue = ""
                                                    ' Only after a partial replace: if the result starts
                                                    ' with the prefix string, one leading character is
                                                    ' dropped. For example, Right("Xabc", 4 - 1) gives
                                                    ' "abc".
                                                    If partReplace AndAlso CStr(cellValue).StartsWith(StringResources.StringResources.GetString(21076)) Then
                                                        cellValue = Strings.Right(CStr(cellValue), Len(cellValue) - 1)
                                                    End If
                                                    cellValue = ExcelHelper.ReadCellValue(cellValue, True, True)
                                                    ' Only a partial replace writes the cleaned value
                                                    ' back. Column 7 records the value the cell ends up
                                                    ' with in every case.
                                                    If partReplace Then cell.Value = cellValue
                                                    CallByName(.Cells(reportRow, 7), StringResources.StringResources.GetString(44630), CallType.Let, cellValue)
                                                End If
                                            End With
                                            ' When docked, this always uses FindNext. Otherwise, a
                                            ' true Evaluate on the search text restarts Find after
                                            ' the current cell with the same settings, and a false
                                            ' one uses FindNext.
                                            If AddinGlobals.IsWpsHost Then
                                                cell = .FindNext(cell)
                                            ElseIf EmptyTextTest.Evaluate(_sheetNameText, EmptyTextTest.IsNullOrEmpty) Then
                                                cell = .Find(_sheetNameText, cell, lookIn, lookAt, , Excel.XlSearchDirection.xlNext, matchCase)
                                            Else
                                                cell = .FindNext(cell)
                                            End If
                                        Loop While cell IsNot Nothing AndAlso cell.Address <> firstAddress
                                    Else
                                        ' Find returned nothing. The first cell of the first area
                                        ' is then checked by hand, but only when its named
                                        ' property matches the expected value and the cell is
                                        ' merged.
                                        If CallByName(.Areas(1).Cells(1), StringResources.StringResources.GetString(44612), CallType.Get, False, False) = DecodeText(17648) Then
                                            firstCell = CType(.Areas(1).Cells(1), Excel.Range)
                                            If CBool(firstCell.MergeCells) Then
                                                found = False
                                                If lookIn = Excel.XlFindLookIn.xlValues Then
                                                    If firstCell.Value IsNot Nothing Then
                                                        If lookAt = Excel.XlLookAt.xlWhole Then
                                                            ' With a whole-cell match, the value is compared
                                                            ' with plain string equality, and matchCase is not
                                                            ' consulted.
                                                            If CStr(firstCell.Value) = _sheetNameText Then found = True
                                                        End If
                                                        If lookAt = Excel.XlLookAt.xlPart Then
                                                            ' With a partial match, Contains is an ordinal,
                                                            ' case-sensitive test whatever matchCase says.
                                                            If CStr(firstCell.Value).Contains(_sheetNameText) Then found = True
                                                        End If
                                                    End If
                                                End If
                                                If lookIn = Excel.XlFindLookIn.xlFormulas Then
                                                    If lookAt = Excel.XlLookAt.xlWhole Then
                                                        If firstCell.Formula = _sheetNameText Then found = True
                                                    End If
                                                    If lookAt = Excel.XlLookAt.xlPart Then
                                                        ' The partial formula test is a late-bound call on
                                                        ' the formula object with the search text.
                                                        If CBool(CallByName(firstCell.Formula, CStr(DecodeText(448076)), CallType.Get, _sheetNameText)) Then found = True
                                                    End If
                                                End If
                                                If found Then
                                                    reportRow += 1
                                                    cell = firstCell
                                                    With reportSheet
                                                        cellValue = cell.Value
                                                        ' This path converts values with ReadCellValue(...,
                                                        ' True, False) and checks them with IsConvertible,
                                                        ' unlike the loops above.
                                                        If ExcelHelper.IsConvertible(cellValue) Then cellValue = ExcelHelper.ReadCellValue(cellValue, True, False)
                                                        CallByName(.Cells(reportRow, 1), CStr(DecodeText(44630)), CallType.Let, book.Name)
                                                        CallByName(.Cells(reportRow, 2), StringResources.StringResources.GetString(44630), CallType.Let, folderPath)
                                                        CallByName(.Cells(reportRow, 3), CStr(DecodeText(44630)), CallType.Let, sheetName)
                                                        CallByName(.Cells(reportRow, 4), StringResources.StringResources.GetString(44630), CallType.Let, cell.Address(False, False))
                                                        Try
                                                            reportSheet.Hyperlinks.Add(.Cells(reportRow, 4), CStr(IIf(activeBook.Path = book.Path, book.Name, book.FullName)), StringResources.StringResources.GetString(21076) & sheet.Name & StringResources.StringResources.GetString(43588) & cell.Address(False, False), , cell.Address(False, False))
                                                        Catch ex As Exception
                                                        End Try
                                                        CallByName(.Cells(reportRow, 5), StringResources.StringResources.GetString(44630), CallType.Let, ExcelHelper.ReadCellValue(cellValue, True, False))
                                                        targetText = CStr(cell.Formula)
                                                        If Strings.Left(targetText, 1) = StringResources.StringResources.GetString(43628) Then
                                                            CallByName(.Cells(reportRow, 6), StringResources.StringResources.GetString(44630), CallType.Let, CStr(DecodeText(21076)) & targetText)
                                                        End If
                                                        If Not findOnly Then
                                                            replaced = False
                                                            parentSheet = CType(cell.Parent, Excel.Worksheet)
                                                            ' This does the same as the find loop: the hit is
                                                            ' unioned with the sheet's bottom-right cell before
                                                            ' Replace runs on it.
                                                            firstCellUnion = AddinGlobals.ExcelApp.Union(cell, sheet.Cells(parentSheet.Rows.Count, GetRangeCount(parentSheet.Columns)))
                                                            If lookIn = Excel.XlFindLookIn.xlFormulas AndAlso targetText.StartsWith(StringResources.StringResources.GetString(43628)) Then
                                                                firstCellUnion.Replace(_sheetNameText, _folderPathText, lookAt, , matchCase)
                                                            ElseIf lookAt = Excel.XlLookAt.xlWhole Then
                                                                cell.Value = ExcelHelper.ReadCellValue(_folderPathText, True, False)
                                                            Else
                                                                cell.Value = ExcelHelper.ReadCellValue(cell.Value, True, False)
                                                                replaced = True
                                                                firstCellUnion.Replace(_sheetNameText, _folderPathText, Excel.XlLookAt.xlPart, , matchCase)
                                                            End If
                                                            cellValue = cell.Value
                                                            If cellValue Is Nothing Then cellValue = ""
                                                            ' The same prefix rule applies here as in the find
                                                            ' loop. One leading character is dropped only after
                                                            ' a partial replace.
                                                            If replaced AndAlso CStr(cellValue).StartsWith(CStr(DecodeText(21076))) Then
                                                                cellValue = Strings.Right(CStr(cellValue), Len(cellValue) - 1)
                                                            End If
                                                            cellValue = ExcelHelper.ReadCellValue(cellValue, True, False)
                                                            If replaced Then cell.Value = cellValue
                                                            CallByName(.Cells(reportRow, 7), CStr(DecodeText(44630)), CallType.Let, cellValue)
                                                        End If
                                                    End With
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End With
                        End If
                    Next

                    ' Only workbooks opened by this run are closed, and they are saved on close
                    ' only in replace mode. Workbooks that were already open stay open without
                    ' being saved.
                    If Not openNames.Contains(filePath) Then book.Close(Not findOnly)
                Next

                AddinGlobals.ExcelApp.ScreenUpdating = True
                AddinGlobals.ExcelApp.AskToUpdateLinks = True
                AddinGlobals.ExcelApp.DisplayAlerts = True
                SetYiControlsEnabled(False)
                YI_Ts1.Text = ""
                MethodCaller.ApplyAction(Me, MethodCaller.Hide)
                MsgBox(DecodeText(586738) & IIf(findOnly, StringResources.StringResources.GetString(366048), DecodeText(586786)) & DecodeText(31044), MsgBoxStyle.Information, DecodeText(380))
                MethodCaller.ApplyAction(Me, MethodCaller.Show)
            Catch ex As Exception
                ' Any error ends the run: the application state is restored and the error is
                ' shown. Workbooks opened so far are not closed here.
                AddinGlobals.ExcelApp.AskToUpdateLinks = True
                AddinGlobals.ReportError()
            End Try
        End Sub

    End Class
End Namespace
