Imports ExcelExport
Imports ResourceStrings
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class MultiBookFindReplaceForm
        Inherits System.Windows.Forms.Form

        ''多簿多表搜索引用
        Private Sub ProcessWorkbooks(sender As Object, e As EventArgs)
            Dim searchOnly As Boolean
            Dim lookIn As Integer
            Dim foundCell As Excel.Range
            Dim firstAddress As String
            Dim resultSheet As Excel.Worksheet
            Dim rowIndex As Integer
            Dim cellValue As Object
            Dim searchRange As Excel.Range
            Dim lookAt As Integer
            Dim activeBook As Excel.Workbook, currentBook As Excel.Workbook
            Dim matchCase As Boolean
            Dim sheetName As String, tempText As String
            Dim findList As List(Of String), replaceList As List(Of String)
            Dim replaceText As String
            Dim emptyConfirmed As Boolean
            Dim fileNames As String()
            Dim bookPath As String
            Dim openNames As List(Of String)
            Dim rangeCheck As String
            Dim gridRow As Integer
            Dim sheetObject As Object
            Dim fileIndex As Integer, sheetIndex As Integer
            Dim parentSheet As Excel.Worksheet
            Dim wasReplaced As Boolean
            Dim replaceRange As Excel.Range, firstCell As Excel.Range
            Dim mergedMatch As Boolean
            Dim mergedReplaced As Boolean
            Dim mergedParent As Excel.Worksheet
            Dim openFullNames As List(Of String)
            Dim pairIndex As Integer
            Dim sheet As Excel.Worksheet
            Dim findText As String
            Dim mergedRange As Excel.Range
            Try
                ' Settings are saved once when missing. If they are still missing afterwards, the
                ' tip dialog is shown and the run stops.
                If AddinGlobals.LastSheetName = "" Then
                    SaveSettings()
                    If AddinGlobals.LastSheetName = "" Then
                        MethodCaller.Bind(Me, MethodCaller.Close)
                        Call New ZCTIP().ShowDialog()
                        Exit Sub
                    End If
                End If
                If AddinGlobals.LastSheetName = "" Then Exit Sub

                searchOnly = True
                ' The mode depends on which control raised the event. A match with this resource
                ' text means replace.
                If CallByName(sender, StringTable.GetString(43576), CallType.Get) = GetResourceText(585530) Then
                    searchOnly = False
                End If
                ' Replace changes files on disk, so it asks for confirmation before any other
                ' checks run.
                If Not searchOnly Then
                    If MsgBox(StringTable.GetString(585818), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, StringTable.GetString(380)) = MsgBoxResult.No Then Exit Sub
                End If

                lookIn = Excel.XlFindLookIn.xlValues
                If DUO_RadioButton2.Checked Then lookIn = Excel.XlFindLookIn.xlFormulas
                ' Row 1 is the header. Each hit increments rowIndex before writing, so rowIndex
                ' always points at the last row written.
                rowIndex = 1
                searchRange = Nothing
                If PpCheckBox.Checked Then
                    lookAt = Excel.XlLookAt.xlWhole
                Else
                    lookAt = Excel.XlLookAt.xlPart
                End If
                matchCase = DuoQfdxxCheck.Checked
                sheetName = ""
                tempText = ""
                ' Make sure a workbook is open so that ActiveWorkbook is not Nothing.
                If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then AddinGlobals.ExcelApp.Workbooks.Add()
                activeBook = AddinGlobals.ExcelApp.ActiveWorkbook

                If GetDuoSheetR3(Me).Checked Then
                    If GetDuoTextBox1(Me).Text = "" Then
                        MsgBox(GetResourceText(585956), MsgBoxStyle.Information, GetResourceText(380))
                        DUO_TextBox1.Focus()
                        Exit Sub
                    End If
                End If

                If DUO_RangeR2.Checked Then
                    tempText = Trim(DUO_TextBox2.Text)
                    If tempText = "" Then
                        MsgBox(StringTable.GetString(586002), MsgBoxStyle.Information, StringTable.GetString(380))
                        DUO_TextBox2.Focus()
                        Exit Sub
                    End If
                    ' Overlong addresses are rejected here, before they reach CheckRangeAddress or
                    ' Range().
                    If Len(tempText) > 256 Then
                        MsgBox(StringTable.GetString(586072), MsgBoxStyle.Information, StringTable.GetString(380))
                        DUO_TextBox2.Focus()
                        Exit Sub
                    End If
                    ' CheckRangeAddress reports failure in two ways: "" for one case and a
                    ' specific resource string for the other. Both stop the run.
                    rangeCheck = CheckRangeAddress(activeBook, tempText)
                    If rangeCheck = "" Then
                        MsgBox(StringTable.GetString(586114), MsgBoxStyle.Information, GetResourceText(380))
                        GetDuoTextBox2(Me).Focus()
                        Exit Sub
                    End If
                    If rangeCheck = StringTable.GetString(585698) Then
                        MsgBox(StringTable.GetString(586162), MsgBoxStyle.Information, StringTable.GetString(380))
                        GetDuoTextBox2(Me).Focus()
                        Exit Sub
                    End If
                End If

                '查找与替换的值对
                findList = New List(Of String)
                replaceList = New List(Of String)
                With DataGridView1
                    If .Rows.Count > 0 Then
                        For gridRow = 0 To .Rows.Count - 1
                            findText = CStr(DataGridView1.Item(0, gridRow).Value)
                            replaceText = CStr(GetDataGridView1(Me).Item(1, gridRow).Value)
                            ' Rows with an empty find text are dropped together with their replace
                            ' text. A new-row placeholder reads as Nothing, and CStr gives "" for
                            ' it.
                            If findText <> "" Then
                                findList.Add(findText)
                                replaceList.Add(replaceText)
                            End If
                        Next
                    End If
                End With
                If findList.Count = 0 Then
                    MsgBox(GetResourceText(587044), MsgBoxStyle.Information, StringTable.GetString(380))
                    Exit Sub
                End If

                emptyConfirmed = False
                ' A blank replacement deletes the matched text. The user confirms once, however
                ' many pairs are blank.
                If Not searchOnly Then
                    For Each tempText In replaceList
                        If tempText = "" Then
                            If Not emptyConfirmed Then
                                If MsgBox(StringTable.GetString(587090), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, StringTable.GetString(380)) = MsgBoxResult.No Then Exit Sub
                                emptyConfirmed = True
                            End If
                        End If
                    Next
                End If

                Validation.ExcelHelper.SelectFiles(GetDuoRadioFold(Me).Checked, DuoCzmlCheck.Checked, False, "", StringTable.GetString(28018), CStr(GetResourceText(24354)))
                ' The file picker leaves Boolean False in SelectionCache on cancel, and an empty
                ' or missing list when nothing was picked.
                If TypeName(AddinGlobals.SelectionCache) = CStr(GetResourceText(39952)) Then
                    If AddinGlobals.SelectionCache = False Then
                        MethodCaller.ApplyAction(Me, MethodCaller.Show)
                        Exit Sub
                    End If
                End If
                If AddinGlobals.SelectionCache Is Nothing OrElse CallByName(AddinGlobals.SelectionCache, StringTable.GetString(39970), CallType.Get) = 0 Then
                    MsgBox(GetResourceText(587154), MsgBoxStyle.Information, StringTable.GetString(380))
                    MethodCaller.ApplyAction(Me, MethodCaller.Show)
                    Exit Sub
                End If
                fileNames = AddinGlobals.SelectionCache
                ' Clear the shared slot so a later call cannot reuse this file list.
                AddinGlobals.SelectionCache = Nothing

                '结果表
                If CallByName(CallByName(activeBook.ActiveSheet, StringTable.GetString(49280), CallType.Get), StringTable.GetString(44612), CallType.Get) = GetResourceText(49302) Then
                    resultSheet = activeBook.ActiveSheet
                Else
                    sheetObject = activeBook.ActiveSheet
                    ' Reuse the active sheet when its name and the text of its first three header
                    ' cells match resource strings. Otherwise a new results sheet is inserted
                    ' before the first sheet.
                    If (CallByName(sheetObject, StringTable.GetString(8238), CallType.Get) = StringTable.GetString(377094)) _
                        And (TypeName(CallByName(sheetObject, StringTable.GetString(125292), CallType.Get, 1, 1)) = CStr(GetResourceText(10292)) AndAlso CallByName(CallByName(sheetObject, StringTable.GetString(125292), CallType.Get, 1, 1), StringTable.GetString(44630), CallType.Get) = StringTable.GetString(26270)) _
                        And (TypeName(CallByName(sheetObject, StringTable.GetString(125292), CallType.Get, 1, 2)) = CStr(GetResourceText(10292)) AndAlso CallByName(CallByName(sheetObject, StringTable.GetString(125292), CallType.Get, 1, 2), StringTable.GetString(44630), CallType.Get) = StringTable.GetString(86592)) _
                        And (TypeName(CallByName(sheetObject, CStr(GetResourceText(125292)), CallType.Get, 1, 3)) = StringTable.GetString(10292) AndAlso CallByName(CallByName(sheetObject, CStr(GetResourceText(125292)), CallType.Get, 1, 3), StringTable.GetString(44630), CallType.Get) = StringTable.GetString(437490)) Then
                        resultSheet = activeBook.ActiveSheet
                    Else
                        ' Sheets.Add with a Before sheet places the results sheet first in the tab
                        ' order.
                        resultSheet = activeBook.Sheets.Add(activeBook.Sheets(1))
                    End If
                    sheetObject = Nothing
                End If

                With resultSheet
                    Try
                        ' The rename fails if a sheet with that name already exists. The error is
                        ' ignored and the sheet keeps its name.
                        .Name = CStr(GetResourceText(377094))
                    Catch ex As Exception
                    End Try
                    ' Contents are cleared but formats are kept, so earlier results vanish while
                    ' the layout set below is simply reapplied.
                    .Cells.ClearContents()
                    CallByName(.Cells(1, 1), CStr(GetResourceText(44630)), CallType.Let, StringTable.GetString(26270))
                    CallByName(.Cells(1, 2), StringTable.GetString(44630), CallType.Let, StringTable.GetString(550276))
                    CallByName(.Cells(1, 3), StringTable.GetString(44630), CallType.Let, GetResourceText(86592))
                    CallByName(.Cells(1, 4), StringTable.GetString(44630), CallType.Let, StringTable.GetString(437490))
                    CallByName(.Cells(1, 5), StringTable.GetString(44630), CallType.Let, StringTable.GetString(198312))
                    CallByName(.Cells(1, 6), CStr(GetResourceText(44630)), CallType.Let, GetResourceText(39480))
                    ' The new-value column exists only in replace mode.
                    If Not searchOnly Then
                        CallByName(.Cells(1, 7), StringTable.GetString(44630), CallType.Let, StringTable.GetString(586476))
                    End If
                    .Cells.Font.Name = StringTable.GetString(5902)
                    .Cells.Font.Size = 9
                    .Cells.ShrinkToFit = True
                    CallByName(.Rows(StringTable.GetString(206040)), CStr(GetResourceText(37132)), CallType.Let, Excel.Constants.xlCenter)
                    .Rows.RowHeight = 18
                    CallByName(.Columns(1), StringTable.GetString(12460), CallType.Let, 30)
                    CallByName(.Columns(2), StringTable.GetString(12460), CallType.Let, 30)
                    CallByName(.Columns(3), CStr(GetResourceText(12460)), CallType.Let, 22)
                    CallByName(.Columns(4), StringTable.GetString(12460), CallType.Let, 7)
                    CallByName(.Columns(5), StringTable.GetString(12460), CallType.Let, 25)
                    CallByName(.Columns(6), StringTable.GetString(12460), CallType.Let, 20)
                    If Not searchOnly Then
                        CallByName(.Columns(7), StringTable.GetString(12460), CallType.Let, 25)
                    End If
                    AddinGlobals.ExcelApp.ActiveWindow.SplitRow = 1
                    ' Screen updating is turned on around the pane freeze and switched off again
                    ' before the batch starts.
                    AddinGlobals.ExcelApp.ScreenUpdating = True
                    Try
                        AddinGlobals.ExcelApp.ActiveWindow.FreezePanes = True
                    Catch ex As Exception
                    End Try
                End With

                ' Alerts, link prompts and screen updates stay off for the batch. Every exit path
                ' below switches them back on by hand.
                AddinGlobals.ExcelApp.DisplayAlerts = False
                AddinGlobals.ExcelApp.AskToUpdateLinks = False
                AddinGlobals.ExcelApp.ScreenUpdating = False
                SetDuoControlsEnabled(True)
                DUO_ProgressBar1.Value = 0
                DUO_ProgressBar1.Maximum = fileNames.Count()
                bookPath = ""
                openFullNames = Validation.ExcelHelper.GetOpenWorkbookNames(True)
                openNames = Validation.ExcelHelper.GetOpenWorkbookNames(False)

                For fileIndex = 0 To fileNames.Count() - 1
                    ' SelectionCache holds the current file path for the whole iteration. It is
                    ' read again after the sheet loop to decide whether to close the book, so it
                    ' must not be reassigned in between.
                    AddinGlobals.SelectionCache = fileNames(fileIndex)
                    ' A book already open under this full path is reused and left open afterwards.
                    If openFullNames.Contains(CStr(AddinGlobals.SelectionCache)) Then
                        currentBook = AddinGlobals.ExcelApp.Workbooks(IO.Path.GetFileName(CStr(AddinGlobals.SelectionCache)))
                    ElseIf openNames.Contains(IO.Path.GetFileName(CStr(AddinGlobals.SelectionCache))) Then
                        MsgBox(GetResourceText(28108) & IIf(AddinGlobals.IsWpsHost, StringTable.GetString(28132), GetResourceText(28142)) & StringTable.GetString(28156) & StringTable.GetString(28186) & StringTable.GetString(28186) & StringTable.GetString(28194) & IO.Path.GetFileName(CStr(AddinGlobals.SelectionCache)) & StringTable.GetString(28218) & AddinGlobals.SelectionCache & StringTable.GetString(28232), MsgBoxStyle.Critical, StringTable.GetString(380))
                        Continue For
                    Else
                        Validation.ExcelHelper.PrepareSheet(AddinGlobals.ExcelApp.ActiveSheet, True)
                        currentBook = AddinGlobals.ExcelApp.Workbooks.Open(CStr(AddinGlobals.SelectionCache), False)
                    End If
                    BooleanSetter.ApplyFormState(Me, True, BooleanSetter.TopMost)
                    MethodCaller.ApplyAction(Me, MethodCaller.Show)
                    BooleanSetter.ApplyFormState(Me, False, BooleanSetter.TopMost)
                    bookPath = currentBook.Path
                    DUO_ProgressBar1.Value += 1
                    DuoTimestampLabel.Text = StringTable.GetString(174468) & currentBook.Name
                    DUO_TS2.Text = StringTable.GetString(245652) & bookPath
                    ' DoEvents lets the form process a close request. The flag is checked once per
                    ' file and once per sheet, not inside the find loop.
                    Application.DoEvents()
                    If _closeRequested Then
                        AddinGlobals.ExcelApp.ScreenUpdating = True
                        AddinGlobals.ExcelApp.DisplayAlerts = True
                        AddinGlobals.ExcelApp.AskToUpdateLinks = True
                        Exit Sub
                    End If

                    ' Worksheets excludes chart sheets, so indices count worksheets only.
                    For sheetIndex = 1 To GetSheetCount(currentBook.Worksheets)
                        sheet = currentBook.Worksheets(sheetIndex)
                        sheetName = sheet.Name
                        ' Skip the results sheet itself so rows written this run are never
                        ' searched or replaced.
                        If Not (currentBook.Name = CallByName(resultSheet.Parent, StringTable.GetString(43576), CallType.Get) AndAlso sheet.Name = resultSheet.Name) Then
                            If DUO_sheetR2.Checked Then
                                ' The numeric control picks a single sheet by its 1-based position
                                ' in Worksheets.
                                If sheetIndex <> GetDuoN1(Me).Value Then Continue For
                            End If
                            If DUO_sheetR3.Checked Then
                                If GetDuoMh(Me).Checked Then
                                    ' InStr returns 0 when the text is absent, so a value of 0 or
                                    ' less means the sheet name does not contain the filter.
                                    If InStr(sheetName, DUO_TextBox1.Text) <= 0 Then Continue For
                                Else
                                    If sheetName <> GetDuoTextBox1(Me).Text Then Continue For
                                End If
                            End If

                            GetDuoTs1(Me).Text = CStr(GetResourceText(174468)) & currentBook.Name & CStr(GetResourceText(586490)) & sheetName
                            DUO_TS2.Text = StringTable.GetString(245652) & bookPath
                            MethodCaller.ApplyAction(Me, MethodCaller.Show)
                            Application.DoEvents()
                            If _closeRequested Then
                                AddinGlobals.ExcelApp.ScreenUpdating = True
                                AddinGlobals.ExcelApp.DisplayAlerts = True
                                AddinGlobals.ExcelApp.AskToUpdateLinks = True
                                Exit Sub
                            End If

                            '受保护的工作表不能替换
                            If Not searchOnly Then
                                ' A protected sheet cannot be replaced, so it gets a note row and
                                ' is skipped. In search-only mode it is still searched.
                                If sheet.ProtectContents Then
                                    rowIndex += 1
                                    With resultSheet
                                        CallByName(.Cells(rowIndex, 1), CStr(GetResourceText(44630)), CallType.Let, currentBook.Name)
                                        CallByName(.Cells(rowIndex, 2), StringTable.GetString(44630), CallType.Let, bookPath)
                                        CallByName(.Cells(rowIndex, 3), CStr(GetResourceText(44630)), CallType.Let, sheetName)
                                        CallByName(.Cells(rowIndex, 5), StringTable.GetString(44630), CallType.Let, GetResourceText(586504))
                                        CallByName(CallByName(.Cells(rowIndex, 5), CStr(GetResourceText(45356)), CallType.Get), StringTable.GetString(17058), CallType.Let, 3)
                                    End With
                                    Continue For
                                End If
                            End If

                            If DUO_RangeR1.Checked Then
                                ' UsedRange covers every area the sheet has used, so empty leading
                                ' rows and columns are skipped.
                                searchRange = sheet.UsedRange
                            Else
                                Try
                                    ' An address that does not resolve on this sheet is logged as
                                    ' a note row, and the run moves on to the next sheet.
                                    searchRange = sheet.Range(DUO_TextBox2.Text)
                                Catch ex As Exception
                                    rowIndex += 1
                                    With resultSheet
                                        CallByName(.Cells(rowIndex, 1), CStr(GetResourceText(44630)), CallType.Let, currentBook.Name)
                                        CallByName(.Cells(rowIndex, 2), StringTable.GetString(44630), CallType.Let, bookPath)
                                        CallByName(.Cells(rowIndex, 3), CStr(GetResourceText(44630)), CallType.Let, sheetName)
                                        CallByName(.Cells(rowIndex, 5), StringTable.GetString(44630), CallType.Let, GetResourceText(587184))
                                        CallByName(CallByName(.Cells(rowIndex, 5), CStr(GetResourceText(45356)), CallType.Get), CStr(GetResourceText(17058)), CallType.Let, 3)
                                    End With
                                    Continue For
                                End Try
                            End If

                            With searchRange
                                ' Pairs run in grid order on the same range, and each pair sees
                                ' the changes made by the pairs before it. For example, A→B
                                ' followed by B→C turns an original A into C.
                                For pairIndex = 0 To GetListCount(findList) - 1
                                    findText = findList(pairIndex)
                                    replaceText = replaceList(pairIndex)
                                    foundCell = .Find(findText, , lookIn, lookAt, , Excel.XlSearchDirection.xlNext, matchCase)
                                    If foundCell Is Nothing Then
                                        '合并单元格在首格时查找不到，单独判断
                                        If CallByName(searchRange.Areas(1).Cells(1), CStr(GetResourceText(44612)), CallType.Get, False, False) = GetResourceText(17648) Then
                                            firstCell = searchRange.Areas(1).Cells(1)
                                            If firstCell.MergeCells Then
                                                mergedMatch = False
                                                ' This manual match copies Find's LookIn and LookAt
                                                ' rules: values are compared as text, formulas as
                                                ' formula text. Whole means equal and part means
                                                ' contained.
                                                If lookIn = Excel.XlFindLookIn.xlValues Then
                                                    If firstCell.Value IsNot Nothing Then
                                                        If lookAt = Excel.XlLookAt.xlWhole Then
                                                            If CStr(firstCell.Value) = findText Then mergedMatch = True
                                                        End If
                                                        If lookAt = Excel.XlLookAt.xlPart Then
                                                            If CStr(firstCell.Value).Contains(findText) Then mergedMatch = True
                                                        End If
                                                    End If
                                                End If
                                                If lookIn = Excel.XlFindLookIn.xlFormulas Then
                                                    If lookAt = Excel.XlLookAt.xlWhole Then
                                                        If firstCell.Formula = findText Then mergedMatch = True
                                                    End If
                                                    If lookAt = Excel.XlLookAt.xlPart Then
                                                        If CallByName(firstCell.Formula, StringTable.GetString(448076), CallType.Get, findText) Then mergedMatch = True
                                                    End If
                                                End If
                                                If mergedMatch Then
                                                    rowIndex += 1
                                                    foundCell = firstCell
                                                    With resultSheet
                                                        cellValue = foundCell.Value
                                                        If IsFileLocked(cellValue) Then
                                                            cellValue = Validation.ExcelHelper.ReadCellValue(cellValue, True, False)
                                                        End If
                                                        CallByName(.Cells(rowIndex, 1), StringTable.GetString(44630), CallType.Let, currentBook.Name)
                                                        CallByName(.Cells(rowIndex, 2), CStr(GetResourceText(44630)), CallType.Let, bookPath)
                                                        CallByName(.Cells(rowIndex, 3), CStr(GetResourceText(44630)), CallType.Let, sheetName)
                                                        CallByName(.Cells(rowIndex, 4), StringTable.GetString(44630), CallType.Let, foundCell.Address(False, False))
                                                        Try
                                                            ' The link names the file alone when the target book
                                                            ' shares the active book's folder, and uses the full
                                                            ' path otherwise. A failed link is ignored so that
                                                            ' one bad address does not stop the run.
                                                            resultSheet.Hyperlinks.Add(.Cells(rowIndex, 4), CStr(IIf(activeBook.Path = currentBook.Path, currentBook.Name, currentBook.FullName)), CStr(GetResourceText(21076)) & sheet.Name & StringTable.GetString(43588) & foundCell.Address(False, False), , foundCell.Address(False, False))
                                                        Catch ex As Exception
                                                        End Try
                                                        CallByName(.Cells(rowIndex, 5), CStr(GetResourceText(44630)), CallType.Let, Validation.ExcelHelper.ReadCellValue(cellValue, True, False))
                                                        tempText = CStr(foundCell.Formula)
                                                        ' The formula column is filled only when the cell's
                                                        ' formula starts with that prefix. It is written
                                                        ' with a leading marker string.
                                                        If Strings.Left(tempText, 1) = CStr(GetResourceText(43628)) Then
                                                            CallByName(.Cells(rowIndex, 6), CStr(GetResourceText(44630)), CallType.Let, StringTable.GetString(21076) & tempText)
                                                        End If
                                                        If Not searchOnly Then
                                                            mergedReplaced = False
                                                            mergedParent = foundCell.Parent
                                                            ' Same two-cell union as in the normal path, so
                                                            ' Replace does not spread to the whole sheet from a
                                                            ' single merged cell.
                                                            mergedRange = AddinGlobals.ExcelApp.Union(foundCell, sheet.Cells(mergedParent.Rows.Count, GetRangeCount(mergedParent.Columns)))
                                                            ' Same three-way split as the normal path below:
                                                            ' formula Replace, whole overwrite, or value rewrite
                                                            ' followed by a partial Replace.
                                                            If lookIn = Excel.XlFindLookIn.xlFormulas AndAlso tempText.StartsWith(StringTable.GetString(43628)) Then
                                                                mergedRange.Replace(findText, replaceText, lookAt, , matchCase)
                                                            ElseIf lookAt = Excel.XlLookAt.xlWhole Then
                                                                foundCell.Value = Validation.ExcelHelper.ReadCellValue(replaceText, True, False)
                                                            Else
                                                                foundCell.Value = Validation.ExcelHelper.ReadCellValue(foundCell.Value, True, False)
                                                                mergedReplaced = True
                                                                mergedRange.Replace(findText, replaceText, Excel.XlLookAt.xlPart, , matchCase)
                                                            End If
                                                            cellValue = foundCell.Value
                                                            ' Same Nothing-to-"" mapping as the normal path.
                                                            If cellValue Is Nothing Then cellValue = ""
                                                            If mergedReplaced Then
                                                                If CStr(cellValue).StartsWith(StringTable.GetString(21076)) Then
                                                                    cellValue = Strings.Right(CStr(cellValue), Len(cellValue) - 1)
                                                                End If
                                                            End If
                                                            cellValue = Validation.ExcelHelper.ReadCellValue(cellValue, True, False)
                                                            If mergedReplaced Then foundCell.Value = cellValue
                                                            CallByName(.Cells(rowIndex, 7), StringTable.GetString(44630), CallType.Let, cellValue)
                                                        End If
                                                    End With
                                                End If
                                            End If
                                        End If
                                    Else
                                        ' Keep the first hit's address as the stop marker for the
                                        ' wrap-round check below.
                                        firstAddress = foundCell.Address
                                        Do
                                            rowIndex += 1
                                            With resultSheet
                                                cellValue = foundCell.Value
                                                If IsFileLocked(cellValue) Then
                                                    cellValue = Validation.ExcelHelper.ReadCellValue(cellValue, True, False)
                                                End If
                                                CallByName(.Cells(rowIndex, 1), CStr(GetResourceText(44630)), CallType.Let, currentBook.Name)
                                                CallByName(.Cells(rowIndex, 2), StringTable.GetString(44630), CallType.Let, bookPath)
                                                CallByName(.Cells(rowIndex, 3), StringTable.GetString(44630), CallType.Let, sheetName)
                                                CallByName(.Cells(rowIndex, 4), StringTable.GetString(44630), CallType.Let, foundCell.Address(False, False))
                                                Try
                                                    resultSheet.Hyperlinks.Add(.Cells(rowIndex, 4), CStr(IIf(activeBook.Path = currentBook.Path, currentBook.Name, currentBook.FullName)), CStr(GetResourceText(21076)) & sheet.Name & StringTable.GetString(43588) & foundCell.Address(False, False), , foundCell.Address(False, False))
                                                Catch ex As Exception
                                                End Try
                                                CallByName(.Cells(rowIndex, 5), CStr(GetResourceText(44630)), CallType.Let, Validation.ExcelHelper.ReadCellValue(cellValue, True, False))
                                                tempText = CStr(foundCell.Formula)
                                                If Strings.Left(tempText, 1) = CStr(GetResourceText(43628)) Then
                                                    CallByName(.Cells(rowIndex, 6), CStr(GetResourceText(44630)), CallType.Let, CStr(GetResourceText(21076)) & tempText)
                                                End If
                                                If Not searchOnly Then
                                                    wasReplaced = False
                                                    parentSheet = foundCell.Parent
                                                    ' Excel runs Replace across the whole sheet when it
                                                    ' is given a single cell. Joining the sheet's
                                                    ' bottom-right cell makes a two-cell range, so
                                                    ' Replace touches only the hit and that corner cell.
                                                    replaceRange = AddinGlobals.ExcelApp.Union(foundCell, sheet.Cells(parentSheet.Rows.Count, parentSheet.Columns.Count))
                                                    ' For a formula cell in a formula search, Replace
                                                    ' edits the formula text and the formula stays live.
                                                    ' Otherwise a whole-cell match overwrites the cell
                                                    ' with the converted replacement.
                                                    If lookIn = Excel.XlFindLookIn.xlFormulas AndAlso tempText.StartsWith(CStr(GetResourceText(43628))) Then
                                                        replaceRange.Replace(findText, replaceText, lookAt, , matchCase)
                                                    ElseIf lookAt = Excel.XlLookAt.xlWhole Then
                                                        foundCell.Value = Validation.ExcelHelper.ReadCellValue(replaceText, True, False)
                                                    Else
                                                        ' For a partial match on values, the cell is first
                                                        ' rewritten with its own converted value, so Replace
                                                        ' works on the shown text. This drops any formula in
                                                        ' that cell.
                                                        foundCell.Value = Validation.ExcelHelper.ReadCellValue(foundCell.Value, True, False)
                                                        wasReplaced = True
                                                        replaceRange.Replace(findText, replaceText, Excel.XlLookAt.xlPart, , matchCase)
                                                    End If
                                                    cellValue = foundCell.Value
                                                    ' An emptied cell reads as Nothing. Mapping it to ""
                                                    ' keeps CStr and StartsWith from failing.
                                                    If cellValue Is Nothing Then cellValue = ""
                                                    ' Only on the partial path, one leading character is
                                                    ' removed when the result starts with that prefix
                                                    ' string, and the cleaned value is written back
                                                    ' below.
                                                    If wasReplaced Then
                                                        If CStr(cellValue).StartsWith(CStr(GetResourceText(21076))) Then
                                                            cellValue = Strings.Right(CStr(cellValue), Len(cellValue) - 1)
                                                        End If
                                                    End If
                                                    cellValue = Validation.ExcelHelper.ReadCellValue(cellValue, True, False)
                                                    ' Write back only after a partial replace. The other
                                                    ' two paths already left the cell in its final
                                                    ' state.
                                                    If wasReplaced Then foundCell.Value = cellValue
                                                    CallByName(.Cells(rowIndex, 7), StringTable.GetString(44630), CallType.Let, cellValue)
                                                End If
                                            End With
                                            If AddinGlobals.IsWpsHost Then
                                                ' FindNext reuses the LookIn, LookAt and MatchCase
                                                ' settings from the Find call above. Changing the
                                                ' arguments of that Find changes what FindNext
                                                ' returns.
                                                foundCell = .FindNext(foundCell)
                                            ElseIf findText <> "" Then
                                                ' Passing the current hit as After makes the search
                                                ' resume just past it instead of from the top of the
                                                ' range.
                                                foundCell = .Find(findText, foundCell, lookIn, lookAt, , Excel.XlSearchDirection.xlNext, matchCase)
                                            Else
                                                foundCell = .FindNext(foundCell)
                                            End If
                                        Loop While foundCell IsNot Nothing AndAlso foundCell.Address <> firstAddress
                                    End If
                                Next
                            End With
                        End If
                    Next

                    ' Only books opened by this routine are closed. They are saved only in
                    ' replace mode.
                    If Not openFullNames.Contains(CStr(AddinGlobals.SelectionCache)) Then
                        currentBook.Close(Not searchOnly)
                    End If
                Next

                AddinGlobals.ExcelApp.ScreenUpdating = True
                AddinGlobals.ExcelApp.AskToUpdateLinks = True
                AddinGlobals.ExcelApp.DisplayAlerts = True
                SetDuoControlsEnabled(False)
                DuoTimestampLabel.Text = ""
                MethodCaller.ApplyAction(Me, MethodCaller.Hide)
                MsgBox(StringTable.GetString(586738) & IIf(searchOnly, GetResourceText(366048), GetResourceText(586786)) & StringTable.GetString(31044), MsgBoxStyle.Information, GetResourceText(380))
                MethodCaller.ApplyAction(Me, MethodCaller.Show)
            Catch ex As Exception
                AddinGlobals.ExcelApp.AskToUpdateLinks = True
                ResetSettings()
            End Try
        End Sub

    End Class
End Namespace
