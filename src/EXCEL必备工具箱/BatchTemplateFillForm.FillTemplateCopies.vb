Imports Microsoft.Office.Interop

Namespace EXCEL必备工具箱
    Partial Public Class BatchTemplateFillForm
        Inherits System.Windows.Forms.Form

        Private Sub SplitSheetsByListItems(sender As Object, e As EventArgs)

            Dim targetSheet As Excel.Worksheet
            Dim foundCell As Excel.Range
            Dim itemText As String
            Dim found As Boolean
            Dim lastRow, lastColumn, headerColumn As Integer
            Dim sourceFound, headerFound As Boolean
            Dim sourceSheet As Excel.Worksheet
            Dim columnLetters As String
            Dim columnValues As List(Of String)
            Dim firstKey, lastKey As String
            Dim startIndex, endIndex, dataStartRow, lockedColor As Integer
            Dim originalSheet As Excel.Worksheet
            Dim groupSize, doneCount As Integer
            Dim fileName, sequenceText, folderPath As String
            Dim totalCount, filledCount As Integer
            Dim searchRange As Excel.Range
            Dim firstRow, rowIndex, colIndex As Integer
            Dim lockedRange, listRange As Excel.Range
            Dim columnRange As Excel.Range
            Dim addressRange As Excel.Range
            Dim numberFormat As String
            Dim groupStart, offset As Integer
            Dim targetCell As Excel.Range
            Dim firstAddress As String
            Dim folderDialog As FolderBrowserDialog
            Dim cellAddresses() As String

            If ExcelExport.AddinGlobals.LastSheetName = "" Then
                ReleaseWorkbookLock()
                ' The sheet name is checked again after ReleaseWorkbookLock. If it is still empty,
                ' the dialog closes and the notice is shown instead.
                If ExcelExport.AddinGlobals.LastSheetName = "" Then
                    Me.Close()
                    Call New ZCTIP().ShowDialog()
                    Exit Sub
                End If
            End If

            If ExcelExport.AddinGlobals.LastSheetName <> "" Then
                Try
                    If ExcelExport.AddinGlobals.ExcelApp.Workbooks.Count = 0 Then Exit Sub

                    If cPrint.Text = CStr(GetLabelTextId(186452)) Then
                        MsgBox(ResourceStrings.StringTable.GetString(186796), MsgBoxStyle.Information, GetLabelTextId(380))
                        Exit Sub
                    End If

                    targetSheet = ExcelExport.AddinGlobals.ExcelApp.ActiveSheet
                    If targetSheet.Name = ResourceStrings.StringTable.GetString(49314) Then
                        MsgBox(GetLabelTextId(186832), MsgBoxStyle.Information, "")
                        Exit Sub
                    End If

                    If ListBox1.Items.Count = 0 Then
                        MsgBox(ResourceStrings.StringTable.GetString(186892), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        Exit Sub
                    End If

                    ' This makes sure the group size never exceeds the number of listed cells, so
                    ' cellAddresses(offset) below stays in bounds.
                    If ListBox1.Items.Count < NumericUpDown1.Value Then
                        MsgBox(ResourceStrings.StringTable.GetString(186940), MsgBoxStyle.Information, GetLabelTextId(380))
                        Exit Sub
                    End If

                    '逐个检查列表中的单元格是否在当前工作表中被引用
                    foundCell = Nothing
                    itemText = ""
                    found = False
                    For itemIndex As Integer = 0 To ListBox1.Items.Count - 1
                        itemText = CStr(ListBox1.Items(itemIndex))
                        foundCell = Nothing
                        found = False
                        searchRange = targetSheet.UsedRange
                        ' FindNext wraps around the used range. The loop ends when it comes back
                        ' to the first hit, so each listed cell is checked against every match
                        ' once.
                        foundCell = searchRange.Find(What:=ResourceStrings.StringTable.GetString(186776), LookIn:=Excel.XlFindLookIn.xlFormulas, LookAt:=Excel.XlLookAt.xlPart, SearchDirection:=Excel.XlSearchDirection.xlNext, MatchCase:=False)
                        If foundCell IsNot Nothing Then
                            firstAddress = foundCell.Address(False, False, Excel.XlReferenceStyle.xlA1)
                            found = IsSheetReference(foundCell, itemText)
                            If Not found Then
                                Do
                                    foundCell = searchRange.FindNext(foundCell)
                                    found = IsSheetReference(foundCell, itemText)
                                    If found Then Exit Do
                                Loop While foundCell IsNot Nothing AndAlso foundCell.Address(False, False, Excel.XlReferenceStyle.xlA1) <> firstAddress
                            End If
                        End If
                        searchRange = Nothing
                        If Not found Then
                            MsgBox(CStr(GetLabelTextId(187028)) & itemText & CStr(GetLabelTextId(187090)), MsgBoxStyle.Information, GetLabelTextId(380))
                            Exit Sub
                        End If
                    Next

                    lastRow = 0
                    lastColumn = 0
                    sourceFound = False
                    headerFound = False
                    sourceSheet = Nothing
                    columnLetters = ""
                    headerColumn = 0
                    columnValues = New List(Of String)
                    firstKey = ComboBox1.Text
                    lastKey = ComboBox2.Text
                    dataStartRow = 0

                    For Each sheet As Excel.Worksheet In ExcelExport.AddinGlobals.ExcelApp.ActiveWorkbook.Worksheets
                        If sheet.Name = ResourceStrings.StringTable.GetString(49314) Then
                            sourceFound = True
                            sourceSheet = sheet
                            Exit For
                        End If
                    Next

                    If Not sourceFound Then
                        MsgBox(GetLabelTextId(187446), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        Exit Sub
                    End If

                    lastColumn = Validation.ExcelHelper.GetLastColumn(sourceSheet)
                    lastRow = Validation.ExcelHelper.GetLastRow(sourceSheet, 0)

                    '在数据区前几行中查找标题所在列
                    firstRow = CInt(CallByName(sourceSheet.UsedRange.Cells(1), ResourceStrings.StringTable.GetString(43732), CallType.Get))
                    ' Only the first 11 rows of the used range are searched for the header. The
                    ' data starts on the row below it.
                    For rowIndex = firstRow To firstRow + 10
                        For colIndex = 1 To lastColumn
                            If Trim(CStr(CallByName(sourceSheet.Cells(rowIndex, colIndex), ResourceStrings.StringTable.GetString(21678), CallType.Get))) = ResourceStrings.StringTable.GetString(186622) Then
                                headerFound = True
                                dataStartRow = rowIndex + 1
                                headerColumn = colIndex
                                Exit For
                            End If
                        Next
                        If headerFound Then Exit For
                    Next

                    If Not headerFound Then
                        MsgBox(ResourceStrings.StringTable.GetString(186700), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        Exit Sub
                    End If

                    columnLetters = Validation.ExcelHelper.ColumnIndexToLetters(headerColumn)

                    If firstKey = "" Then
                        MsgBox(ResourceStrings.StringTable.GetString(187286), MsgBoxStyle.Information, GetLabelTextId(380))
                        ComboBox1.Focus()
                        Exit Sub
                    End If

                    If lastKey = "" Then
                        MsgBox(ResourceStrings.StringTable.GetString(187314), MsgBoxStyle.Information, GetLabelTextId(380))
                        ComboBox2.Focus()
                        Exit Sub
                    End If

                    columnRange = sourceSheet.Range(columnLetters & dataStartRow & ResourceStrings.StringTable.GetString(8970) & columnLetters & lastRow)
                    单元格区域的值转换成字符型List(columnRange, columnValues)

                    If columnValues.Count = 0 Then
                        MsgBox(GetLabelTextId(187342), MsgBoxStyle.Information, GetLabelTextId(380))
                        Exit Sub
                    End If

                    ' IndexOf returns the first match, so a duplicated key always resolves to its
                    ' first row. If the start key comes after the end key, the For loop below runs
                    ' zero times.
                    startIndex = columnValues.IndexOf(firstKey)
                    endIndex = columnValues.IndexOf(lastKey)

                    If startIndex < 0 Then
                        MsgBox(ResourceStrings.StringTable.GetString(187370) & firstKey, MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        Exit Sub
                    End If

                    If endIndex < 0 Then
                        MsgBox(CStr(GetLabelTextId(187408)) & lastKey, MsgBoxStyle.Information, GetLabelTextId(380))
                        Exit Sub
                    End If

                    ProgressBar1.Minimum = startIndex
                    ProgressBar1.Maximum = endIndex
                    ProgressBar1.Value = startIndex
                    ProgressBar1.Visible = True
                    _cancelRequested = False

                    ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = False

                    ' Val returns 0 for an unparsable setting, so both a missing setting and a
                    ' zero fall back to the fixed default colour.
                    lockedColor = CInt(Val(CStr(GetSheetName(GetLabelTextId(64558)))))
                    If lockedColor = 0 Then
                        lockedColor = 14277081
                    End If

                    originalSheet = Nothing
                    If CheckBox1.Checked OrElse CheckBox2.Checked Then
                        originalSheet = targetSheet
                        ' Copy places the duplicate before the sheet and activates it. All
                        ' clearing and filling then happen on the copy, and the original stays
                        ' untouched.
                        targetSheet.Copy(targetSheet)
                        targetSheet = ExcelExport.AddinGlobals.ExcelApp.ActiveSheet
                    End If

                    ' Screen updating is back on while the protection and clearing prompts run,
                    ' then off again for the fill loop.
                    ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True

                    If CheckBox2.Checked Then
                        ' Clearing colours and borders needs formatting rights, so a protected
                        ' sheet without them is left as it is.
                        If IsWorksheetProtected(targetSheet) AndAlso Not targetSheet.Protection.AllowFormattingCells Then
                            If MsgBox(ResourceStrings.StringTable.GetString(187542), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, GetLabelTextId(380)) = MsgBoxResult.No Then
                                RemoveSheetCopy(targetSheet, originalSheet)
                                Exit Sub
                            End If
                        Else
                            lockedRange = CType(FindLockedColorRange(lockedColor, targetSheet.UsedRange), Excel.Range)
                            If lockedRange IsNot Nothing Then
                                ' Highlighted cells are cleared only if none of them is one of the
                                ' listed target cells. Otherwise the user is asked whether to go
                                ' on, and nothing is cleared.
                                listRange = targetSheet.Range(Join(ListBox1.Items.Cast(Of String).ToArray(), CStr(GetLabelTextId(12048))))
                                listRange = ExcelExport.AddinGlobals.ExcelApp.Intersect(lockedRange, listRange)
                                If listRange Is Nothing Then
                                    lockedRange.Interior.ColorIndex = Excel.XlColorIndex.xlColorIndexNone
                                    If IsRangeEditable(lockedRange) Then
                                        lockedRange.ClearContents()
                                    End If
                                Else
                                    If MsgBox(ResourceStrings.StringTable.GetString(187656), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, ResourceStrings.StringTable.GetString(380)) = MsgBoxResult.No Then
                                        RemoveSheetCopy(targetSheet, originalSheet)
                                        Exit Sub
                                    End If
                                End If
                            End If
                        End If
                    End If

                    If CheckBox1.Checked Then
                        If IsWorksheetProtected(targetSheet) AndAlso Not targetSheet.Protection.AllowFormattingCells Then
                            MsgBox(GetLabelTextId(187792), MsgBoxStyle.Information, GetLabelTextId(380))
                        Else
                            targetSheet.Cells.Borders.LineStyle = Excel.Constants.xlNone
                        End If
                    End If

                    ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = False

                    groupSize = CInt(NumericUpDown1.Value)
                    cellAddresses = ListBox1.Items.Cast(Of String).ToArray()

                    '设置目标单元格的数字格式
                    For Each cellAddress As String In cellAddresses
                        addressRange = targetSheet.Range(cellAddress)
                        ' A cell whose format cannot be read or set is skipped so that it does not
                        ' stop the run.
                        Try
                            numberFormat = CStr(addressRange.NumberFormat)
                            If numberFormat = "" OrElse numberFormat = ResourceStrings.StringTable.GetString(115550) OrElse numberFormat = CStr(GetLabelTextId(187884)) Then
                                addressRange.NumberFormat = GetLabelTextId(80196)
                            End If
                        Catch formatError As Exception
                        End Try
                    Next

                    Button1.Text = ResourceStrings.StringTable.GetString(186476)
                    doneCount = 0
                    fileName = ""
                    sequenceText = ""
                    folderPath = ""

                    ' The caption of the clicked button decides between file output and
                    ' in-workbook copies. Only file output asks for a folder.
                    If CallByName(sender, ResourceStrings.StringTable.GetString(43576), CallType.Get) = ResourceStrings.StringTable.GetString(185362) Then
                        folderDialog = New FolderBrowserDialog
                        folderDialog.Description = CStr(GetLabelTextId(187902))
                        folderDialog.ShowNewFolderButton = True
                        Me.Hide()
                        If folderDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                            folderPath = folderDialog.SelectedPath
                        End If
                        If folderPath <> "" Then
                            Me.Show()
                            ' A trailing separator is added so that a file name can be appended
                            ' directly to the folder path.
                            If Strings.Right(folderPath, 1) <> CStr(GetLabelTextId(400)) Then
                                folderPath = folderPath & ResourceStrings.StringTable.GetString(400)
                            End If
                        Else
                            Me.Show()
                            RemoveSheetCopy(targetSheet, originalSheet)
                            Button1.Text = ResourceStrings.StringTable.GetString(6566)
                            ProgressBar1.Visible = False
                            ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                            Exit Sub
                        End If
                    End If

                    Me.TopMost = True
                    Me.Show()
                    Me.TopMost = False

                    totalCount = endIndex - startIndex + 1
                    filledCount = 0

                    ' Each pass fills one copy with up to groupSize consecutive values. For
                    ' example, 7 values with a group of 3 give passes at offsets 0, 3 and 6. The
                    ' last copy gets one value, and its other two listed cells are emptied once
                    ' filledCount reaches totalCount.
                    For groupStart = startIndex To endIndex Step groupSize
                        If _cancelRequested Then Exit For

                        If CallByName(sender, CStr(GetLabelTextId(43576)), CallType.Get) <> ResourceStrings.StringTable.GetString(185362) Then
                            fileName = ""
                        Else
                            ' In file mode the file is named after the first value of the group.
                            fileName = CStr(sourceSheet.Range(columnLetters & (groupStart + dataStartRow)).Value)
                            ' Here + adds numerically to the string, so the sequence is 1-based;
                            ' groupStart 3 gives "4".
                            sequenceText = CStr(groupStart) + 1
                        End If

                        For offset = 0 To groupSize - 1
                            ' A locked target cell stops the whole run. Copies or files already
                            ' produced are kept.
                            If Not targetSheet.Range(cellAddresses(offset)).AllowEdit Then
                                MsgBox(ResourceStrings.StringTable.GetString(187938) & targetSheet.Range(cellAddresses(offset)).Address(False, False, Excel.XlReferenceStyle.xlA1) & CStr(GetLabelTextId(187968)), MsgBoxStyle.Information, GetLabelTextId(380))
                                Button1.Text = ResourceStrings.StringTable.GetString(6566)
                                ProgressBar1.Visible = False
                                RemoveSheetCopy(targetSheet, originalSheet)
                                ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                                Exit Sub
                            End If

                            targetCell = targetSheet.Range(cellAddresses(offset))
                            If filledCount >= totalCount Then
                                targetCell.Value = Nothing
                            ElseIf groupStart + offset > endIndex Then
                                targetCell.Value = sourceSheet.Range(columnLetters & (endIndex + dataStartRow)).Value
                                filledCount += 1
                            Else
                                ' List index i is read back from row dataStartRow + i, so the list
                                ' must hold one entry per row of the range read above.
                                targetCell.Value = sourceSheet.Range(columnLetters & (groupStart + offset + dataStartRow)).Value
                                filledCount += 1
                            End If
                        Next

                        ' The bar advances once per group but spans one step per value. The guard
                        ' keeps Value from passing Maximum.
                        If ProgressBar1.Value < endIndex Then
                            ProgressBar1.Value += 1
                        End If

                        ' DoEvents lets a click on the cancel button set _cancelRequested, which
                        ' is checked at the start of the next group.
                        Application.DoEvents()
                        Me.Show()

                        ' A failed export stops the loop, and doneCount counts only the copies
                        ' that succeeded.
                        If Not ExportSheetCopy(targetSheet, fileName, folderPath, sequenceText) Then Exit For

                        doneCount += 1
                    Next

                    ' Only the temporary copy is deleted. Alerts are off so Excel does not ask for
                    ' confirmation, and the user is returned to the original sheet.
                    If originalSheet IsNot Nothing Then
                        ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = False
                        targetSheet.Delete()
                        ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
                        originalSheet.Activate()
                    End If

                    Button1.Text = CStr(GetLabelTextId(6566))
                    ProgressBar1.Visible = False
                    ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True

                    If doneCount > 0 Then
                        MsgBox(ResourceStrings.StringTable.GetString(188000), MsgBoxStyle.Information, GetLabelTextId(380))
                    End If

                    Me.TopMost = True
                    Me.Show()
                    Me.TopMost = False

                Catch ex As Exception
                    Button1.Text = ResourceStrings.StringTable.GetString(6566)
                    ProgressBar1.Visible = False
                    ' Any failure restores the Excel application state, so screen updating is not
                    ' left off.
                    ExcelExport.AddinGlobals.RestoreExcelState()
                    MsgBox(ex.Message, MsgBoxStyle.Critical, GetLabelTextId(380))
                End Try
            End If

        End Sub

        Private Sub RemoveSheetCopy(copySheet As Excel.Worksheet, originalSheet As Excel.Worksheet)
            If originalSheet IsNot Nothing Then
                ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = False
                copySheet.Delete()
                ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
                originalSheet.Activate()
            End If
        End Sub

    End Class
End Namespace
