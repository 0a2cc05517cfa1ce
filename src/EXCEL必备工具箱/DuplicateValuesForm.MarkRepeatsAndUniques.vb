Imports Excel = Microsoft.Office.Interop.Excel
Imports ExcelExport
Imports ResourceStrings
Imports SheetExport
Imports Validation

Namespace EXCEL必备工具箱
    Partial Public Class DuplicateValuesForm
        Inherits Form

        Private Sub StartProcessing(sender As Object, args As EventArgs)
            Dim sht As Excel.Worksheet
            Dim selRange As Excel.Range
            Dim separator As String
            Dim markCfz As Boolean
            Dim markWyz As Boolean
            Dim clearCfz As Boolean
            Dim cfzColor As Integer
            Dim wyzColor As Integer
            Dim hlkgChecked As Boolean
            Dim firstCfzChecked As Boolean
            Dim byRow As Boolean
            Dim startTime As DateTime
            Dim totalRows As Integer
            Dim totalCols As Integer
            Dim cfzDict As Dictionary(Of Integer, List(Of Object))
            Dim wyzDict As Dictionary(Of Integer, List(Of Object))
            Dim cfzIndex As Integer
            Dim wyzIndex As Integer
            Dim cellValue As Object
            Dim area As Excel.Range
            Dim singleValue As Object(,)
            Dim areaValues As Object(,)
            Dim lastArea As Integer
            Dim areaIndex As Integer
            Dim values As Object(,)
            Dim lineCount As Integer
            Dim lineIndex As Integer
            Dim repeatList As List(Of Object)
            Dim uniqueList As List(Of Object)
            Dim repeatMarked As List(Of Object)
            Dim seenList As List(Of Object)
            Dim itemCount As Integer
            Dim itemIndex As Integer
            Dim parts As String()
            Dim partIndex As Integer
            Dim part As String
            Dim itemCount2 As Integer
            Dim itemIndex2 As Integer
            Dim wyzSheet As Excel.Worksheet
            Dim wyzCount As Integer
            Dim wyzKey As Integer
            Dim cfzSheet As Excel.Worksheet
            Dim cfzCount As Integer
            Dim cfzKey As Integer
            Dim highlightChecked As Boolean
            Dim areaArrays As List(Of Object(,))
            Dim cell As Excel.Range
            Dim uniqueMarked As List(Of Object)
            Dim items As Object()
            Dim endTime As DateTime
            Dim elapsed As TimeSpan

            Try
                If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                    MsgBox(StringTable.GetString(100494), MsgBoxStyle.Information, StringTable.GetString(380))
                    Return
                End If

                If Not CfzBsCheckBox.Checked AndAlso Not ZY_CFZclear.Checked AndAlso Not WyzCheckBox.Checked AndAlso Not DcWyzCheck.Checked AndAlso Not GetDataCheckCfz(Me).Checked Then
                    MsgBox(StringTable.GetString(530920), MsgBoxStyle.Information, GetResourceObject(380))
                    Return
                End If

                If TypeName(AddinGlobals.ExcelApp.Selection) <> StringTable.GetString(8906) Then
                    MsgBox(StringTable.GetString(100526), MsgBoxStyle.Information, StringTable.GetString(380))
                    Return
                End If

                sht = CType(AddinGlobals.ExcelApp.ActiveSheet, Excel.Worksheet)
                selRange = ExcelHelper.GetSelectedRange(True)
                ' A selection of fewer than two cells gives nothing to compare. The user is
                ' offered the sheet's used range instead.
                If CInt(ExcelHelper.CountCells(selRange)) < 2 Then
                    If MsgBox(StringTable.GetString(530962), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, StringTable.GetString(380)) <> MsgBoxResult.Yes Then
                        Return
                    End If
                    selRange = ExcelHelper.GetUsedCellRange(sht, True)
                    ExcelHelper.CountCells(selRange)
                End If

                If selRange Is Nothing OrElse (selRange.Address(, , Excel.XlReferenceStyle.xlA1) = StringTable.GetString(49302) AndAlso selRange.Value Is Nothing) Then
                    MsgBox(GetResourceObject(100566), MsgBoxStyle.Information, GetResourceObject(380))
                    Return
                End If

                If IsSheetProtected(sht) Then
                    MsgBox(StringTable.GetString(531048), MsgBoxStyle.Information, StringTable.GetString(380))
                    Return
                End If

                separator = ""
                If GetNrdCheck(Me).Checked Then
                    separator = GetNrdComboBox(Me).Text
                End If
                ' The Replace calls run in sequence, so each one sees the result of the ones
                ' before it. Reordering them can change the final separator.
                separator = Replace(separator, StringTable.GetString(529180), CStr(GetResourceObject(12048)))
                separator = Replace(separator, CStr(GetResourceObject(529192)), CStr(GetResourceObject(56154)))
                separator = Replace(separator, CStr(GetResourceObject(26246)), StringTable.GetString(7406))
                separator = Replace(separator, CStr(GetResourceObject(441584)), CStr(GetResourceObject(79756)))
                separator = Replace(separator, CStr(GetResourceObject(529204)), CStr(GetResourceObject(38018)))
                separator = Replace(separator, StringTable.GetString(529216), StringTable.GetString(56160))

                markCfz = GetCfzCheck(Me).Checked
                markWyz = WyzCheckBox.Checked
                clearCfz = ZY_CFZclear.Checked
                cfzColor = ColorTranslator.ToOle(CfzHintLabel.BackColor)
                wyzColor = ColorTranslator.ToOle(WyzHintLabel.BackColor)
                highlightChecked = GetHighlightCheck(Me).Checked
                hlkgChecked = HighlightToggle.Checked
                firstCfzChecked = GetFirstCfzCheck(Me).Checked
                byRow = CBool(IIf(ZY_comRowCol.Text = StringTable.GetString(17328), True, False))
                startTime = DateTime.Now

                areaArrays = New List(Of Object(,))
                totalRows = 0
                totalCols = 0
                cell = Nothing
                For Each area In selRange.Areas
                    ' Rows and columns are summed over all areas so the progress bar maximum
                    ' matches the one step taken per line in the loop below.
                    totalRows += GetRangeCount(area.Rows)
                    totalCols += area.Columns.Count
                    cell = CType(area.Cells(1), Excel.Range)
                    If GetRangeCount(area.Rows) = 1 AndAlso GetRangeCount(area.Columns) = 1 Then
                        ' Range.Value on a single cell returns a scalar, not an array. So a
                        ' 1-based (1, 1) array is built by hand to let every area be read the same
                        ' way. Index 0 is left unused.
                        singleValue = New Object(1, 1) {}
                        singleValue(1, 1) = cell.Value
                        areaArrays.Add(singleValue)
                    Else
                        areaValues = CType(area.Value, Object(,))
                        areaArrays.Add(areaValues)
                    End If
                Next

                cfzDict = New Dictionary(Of Integer, List(Of Object))
                wyzDict = New Dictionary(Of Integer, List(Of Object))
                cfzIndex = 0
                wyzIndex = 0
                SetGroupsEnabled(True)
                ' Earlier marks are cleared across the whole used range of the sheet, not only the
                ' selection, before any new colors are applied.
                ExcelSheetExporter.ResetRangeColor(sht.UsedRange, 0)
                AddinGlobals.ExcelApp.ScreenUpdating = True
                ZY_ProgressBar1.Value = 0
                cellValue = Nothing
                If byRow Then
                    GetZyProgressBar(Me).Maximum = totalRows
                Else
                    GetZyProgressBar(Me).Maximum = totalCols
                End If

                lastArea = GetArrayListCount(areaArrays) - 1
                For areaIndex = 0 To lastArea
                    values = areaArrays(areaIndex)
                    ' Excel value arrays are 1-based, so UBound of dimension 1 (rows) or 2
                    ' (columns) is the count of lines to walk.
                    lineCount = UBound(values, CInt(IIf(byRow, 1, 2)))
                    For lineIndex = 1 To lineCount
                        GetZyProgressBar(Me).Value += 1
                        Application.DoEvents()
                        ' DoEvents lets the form be closed mid-scan. In that case Excel's
                        ' application settings are restored and nothing is written to new sheets.
                        If _isClosing Then
                            AddinGlobals.ExcelApp.ScreenUpdating = True
                            AddinGlobals.ExcelApp.DisplayAlerts = True
                            AddinGlobals.ExcelApp.AskToUpdateLinks = True
                            Return
                        End If

                        repeatList = New List(Of Object)
                        uniqueList = New List(Of Object)
                        repeatMarked = New List(Of Object)
                        uniqueMarked = New List(Of Object)
                        seenList = New List(Of Object)
                        ' The inner loop runs along the other dimension, across one row or down
                        ' one column.
                        itemCount = UBound(values, CInt(IIf(byRow, 2, 1)))
                        For itemIndex = 1 To itemCount
                            If byRow Then
                                cellValue = GetArrayItem(values, lineIndex, itemIndex)
                            Else
                                cellValue = values(itemIndex, lineIndex)
                            End If
                            If cellValue IsNot Nothing AndAlso Not IsUsableSheet(cellValue) Then
                                If TypeName(cellValue) <> StringTable.GetString(10292) Then
                                    ' The first occurrence of a value goes into seenList, and any
                                    ' later one adds it to repeatList once. For example, a line
                                    ' holding "a,b", "b" and "c" with separator "," gives seen [a,
                                    ' b, c], repeat [b] and unique [a, c]. List.Contains makes
                                    ' each line quadratic in its item count.
                                    If Not seenList.Contains(cellValue) Then
                                        seenList.Add(cellValue)
                                    ElseIf Not repeatList.Contains(cellValue) Then
                                        repeatList.Add(cellValue)
                                    End If
                                ElseIf Trim(CStr(cellValue)) <> "" Then
                                    parts = CType(CombineText(CStr(cellValue), separator), String())
                                    For partIndex = 0 To parts.Length - 1
                                        part = parts(partIndex)
                                        If hlkgChecked Then
                                            part = Trim(part)
                                        End If
                                        If highlightChecked Then
                                            part = UCase(part)
                                        End If
                                        If Not seenList.Contains(part) Then
                                            seenList.Add(part)
                                        ElseIf Not repeatList.Contains(part) Then
                                            repeatList.Add(part)
                                        End If
                                    Next partIndex
                                End If
                            End If
                        Next itemIndex

                        ' With this option the unique list keeps the first occurrence of repeated
                        ' values as well: [a, b, c] in the example. It is the same List instance
                        ' as seenList, not a copy.
                        If firstCfzChecked Then
                            uniqueList = seenList
                        Else
                            For Each item As Object In seenList
                                If Not repeatList.Contains(item) Then
                                    uniqueList.Add(item)
                                End If
                            Next
                        End If

                        ' Keys grow by one only for lines that produced values, so lines without
                        ' values leave no gap. Output row or column k holds the k-th such line,
                        ' not the k-th line of the selection.
                        If GetListCount(uniqueList) > 0 Then
                            wyzIndex += 1
                            wyzDict(wyzIndex) = uniqueList
                        End If
                        If repeatList.Count > 0 Then
                            cfzIndex += 1
                            cfzDict(cfzIndex) = repeatList
                        End If

                        ' A second pass is needed because a value's repeat status is only known
                        ' after the whole line has been scanned. Marking in the first pass would
                        ' miss the first occurrence of a later-repeated value.
                        itemCount2 = UBound(values, CInt(IIf(byRow, 2, 1)))
                        For itemIndex2 = 1 To itemCount2
                            If byRow Then
                                cellValue = GetArrayItem(values, lineIndex, itemIndex2)
                            Else
                                cellValue = GetArrayItem(values, itemIndex2, lineIndex)
                            End If
                            If cellValue IsNot Nothing AndAlso Not IsUsableSheet(cellValue) Then
                                If TypeName(cellValue) <> CStr(GetResourceObject(10292)) OrElse Trim(CStr(cellValue)) <> "" Then
                                    If byRow Then
                                        ' Areas is 1-based while areaArrays is 0-based, hence
                                        ' areaIndex + 1. Cells is relative to the area, so it
                                        ' matches the array indices.
                                        cell = CType(selRange.Areas(areaIndex + 1).Cells(lineIndex, itemIndex2), Excel.Range)
                                    Else
                                        cell = CType(selRange.Areas(areaIndex + 1).Cells(itemIndex2, lineIndex), Excel.Range)
                                    End If
                                    If markWyz Then
                                        HighlightCellWords(cell, cellValue, uniqueList, wyzColor, highlightChecked, hlkgChecked, True, uniqueMarked, True)
                                    End If
                                    If markCfz Then
                                        HighlightCellWords(cell, cellValue, repeatList, cfzColor, highlightChecked, hlkgChecked, firstCfzChecked, repeatMarked, False)
                                    End If
                                    If clearCfz Then
                                        ProcessClearCell(cell, cellValue, repeatList, highlightChecked, hlkgChecked, separator, firstCfzChecked, repeatMarked)
                                    End If
                                End If
                            End If
                        Next itemIndex2
                    Next lineIndex
                Next areaIndex

                If GetDataCheckWyz(Me).Checked AndAlso GetKeyCount(wyzDict.Keys) > 0 Then
                    ' Both result sheets are inserted directly after the source sheet. When both
                    ' are made, the repeated-values sheet ends up between the source and the
                    ' unique-values sheet.
                    wyzSheet = CType(AddinGlobals.ExcelApp.Sheets.Add(After:=sht), Excel.Worksheet)
                    Try
                        ' Excel rejects a duplicate sheet name. The failure is ignored and the
                        ' sheet keeps its default name.
                        wyzSheet.Name = CStr(StringTable.GetString(531084) & IIf(byRow, StringTable.GetString(17328), StringTable.GetString(10820)) & StringTable.GetString(531098))
                    Catch ex As Exception
                    End Try
                    wyzSheet.Cells.Font.Size = 11
                    wyzSheet.Cells.Font.Name = ExcelHelper.FindInstalledFont()
                    wyzSheet.Rows.RowHeight = 22
                    ' Row 1 holds the title, so data starts at row 2.
                    CallByName(wyzSheet.Cells(1), StringTable.GetString(44630), CallType.Let, StringTable.GetString(531084) & IIf(byRow, StringTable.GetString(17328), GetResourceObject(10820)) & StringTable.GetString(531110))
                    wyzCount = GetKeyCount(wyzDict.Keys)
                    For wyzKey = 1 To wyzCount
                        If byRow Then
                            ' By row, each line fills a 1-by-n range across one row.
                            CallByName(CallByName(wyzSheet.Cells(wyzKey + 1, 1), CStr(GetResourceObject(530244)), CallType.Get, 1, wyzDict(wyzKey).Count), StringTable.GetString(21678), CallType.Let, New Object() {ToObjectArray(wyzDict(wyzKey))})
                        Else
                            items = wyzDict(wyzKey).ToArray()
                            ' By column, each line fills an n-by-1 range down one column. A
                            ' one-dimensional array fills across a row, so the vertical range is
                            ' given a two-dimensional array.
                            CallByName(CallByName(wyzSheet.Cells(2, wyzKey), CStr(GetResourceObject(530244)), CallType.Get, wyzDict(wyzKey).Count, 1), StringTable.GetString(21678), CallType.Let, New Object() {ExcelHelper.ToTwoDimensionalArray(items)})
                        End If
                    Next wyzKey
                    wyzSheet = Nothing
                End If

                If GetDataCheckCfz(Me).Checked AndAlso GetKeyCount(cfzDict.Keys) > 0 Then
                    cfzSheet = CType(AddinGlobals.ExcelApp.Sheets.Add(After:=sht), Excel.Worksheet)
                    Try
                        cfzSheet.Name = CStr(GetResourceObject(531084) & IIf(byRow, StringTable.GetString(17328), StringTable.GetString(10820)) & StringTable.GetString(531132))
                    Catch ex As Exception
                    End Try
                    cfzSheet.Cells.Font.Size = 11
                    cfzSheet.Cells.Font.Name = GetCurrentWorkbook()
                    cfzSheet.Rows.RowHeight = 22
                    CallByName(cfzSheet.Cells(1), StringTable.GetString(44630), CallType.Let, StringTable.GetString(531084) & IIf(byRow, GetResourceObject(17328), StringTable.GetString(10820)) & StringTable.GetString(531144))
                    cfzCount = GetKeyCount(cfzDict.Keys)
                    For cfzKey = 1 To cfzCount
                        If byRow Then
                            CallByName(CallByName(cfzSheet.Cells(cfzKey + 1, 1), StringTable.GetString(530244), CallType.Get, 1, cfzDict(cfzKey).Count), CStr(GetResourceObject(21678)), CallType.Let, New Object() {cfzDict(cfzKey).ToArray()})
                        Else
                            items = cfzDict(cfzKey).ToArray()
                            CallByName(CallByName(cfzSheet.Cells(2, cfzKey), StringTable.GetString(530244), CallType.Get, cfzDict(cfzKey).Count, 1), StringTable.GetString(21678), CallType.Let, New Object() {ExcelHelper.ToTwoDimensionalArray(items)})
                        End If
                    Next cfzKey
                    cfzSheet = Nothing
                End If

                AddinGlobals.ExcelApp.ScreenUpdating = True
                SetGroupsEnabled(False)
                ExcelSheetExporter.LogAction(StringTable.GetString(530272))
                ' The form is closed before the report appears. The time shown covers the scan,
                ' the marking and the sheet output, measured from after the options were read.
                Me.Close()
                Dim prompt As Object = IIf(byRow, GetResourceObject(531166), GetResourceObject(531174)) & GetResourceObject(531182) & StringTable.GetString(28186) & GetResourceObject(28186)
                Dim timeFormat As Object = GetResourceObject(530336)
                endTime = DateTime.Now
                elapsed = endTime - startTime
                MsgBox(prompt & String.Format(CStr(timeFormat), elapsed.TotalSeconds), MsgBoxStyle.Information, GetResourceObject(380))
            Catch ex As Exception
                ' Any failure ends the command here and is reported to the user.
                SetGroupsEnabled(False)
                RefreshResources()
            End Try
        End Sub
    End Class
End Namespace
