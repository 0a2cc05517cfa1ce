Imports Microsoft.Office.Core
Imports Excel = Microsoft.Office.Interop.Excel
Imports ExcelExport
Imports Validation

Namespace EXCEL必备工具箱
    Partial Public Class ExtractRowsForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' 按关键字从各工作表提取行，汇总到新工作表
        ''' </summary>
        Public Sub 按关键字提取行()
            Dim useActiveWorkbook As Boolean = CurrentWorkbookRadio.Checked
            Dim fontSize As Object = Nothing
            Dim fontName As Object = Nothing
            Dim i As Integer = 0
            Dim columnLetter As String = ColumnBox.Text '关键字所在列
            Dim keyword As String = tGJZ.Text '关键字
            Dim exactMatch As Boolean = RadioButton1.Checked
            Dim matched As Boolean = False
            Dim row As Integer = 0
            Dim mergeRows As Boolean = CheckBox1.Checked
            Dim sourceLinks As New List(Of String)
            Dim addSource As Boolean = AddSourceCheckBox.Checked
            Dim sourceLink As String = ""
            Dim progress As New 进度
            Dim lastRow As Integer
            Dim cellText As String
            Dim pastedRows As Integer
            Dim rowRange As Excel.Range
            Dim unionRange As Excel.Range
            Dim hasNewFormat As Boolean
            Dim lastColumn As Integer
            Dim linkText As String
            Dim linkAddress As String
            Dim subAddress As String
            Dim linkArray As Object()
            Dim app As Excel.Application

            Try
                app = AddinGlobals.ExcelApp

                '检查文件格式
                If Not useActiveWorkbook Then
                    ' A grid of at most 65536 rows means the legacy row limit applies. If any
                    ' selected source file has either of the two five-character suffixes, the run
                    ' stops before the summary sheet is created.
                    If CType(app.ActiveSheet, Excel.Worksheet).Rows.Count <= 65536 Then
                        hasNewFormat = False
                        ' Both name lists are read from index 1. WorkbookPaths(i) is the file that
                        ' holds SheetTitles(i).
                        For i = 1 To UBound(AddinGlobals.WorkbookPaths, 1)
                            If LCase(Strings.Right(AddinGlobals.WorkbookPaths(i), 5)) = StringResources.StringResources.GetString(54920) Or LCase(Strings.Right(AddinGlobals.WorkbookPaths(i), 5)) = StringResources.StringResources.GetString(54934) Then
                                hasNewFormat = True
                                Exit For
                            End If
                        Next
                        If hasNewFormat Then
                            MsgBox(StringResources.StringResources.GetString(245184), MsgBoxStyle.Critical, StringResources.StringResources.GetString(380))
                            Exit Sub
                        End If
                    End If
                End If

                If app.ActiveWorkbook.ProtectStructure Then
                    MsgBox(StringResources.StringResources.GetString(12860), MsgBoxStyle.Critical, StringResources.StringResources.GetString(380))
                    Exit Sub
                End If

                '新建汇总表
                resultSheet = app.Sheets.Add(app.Sheets(1))
                ' currentRow always holds the last used result row, and each paste starts at
                ' currentRow + 1. For example, startRow 2 gives a first paste at row 2.
                currentRow = startRow - 1
                AddinGlobals.ExcelApp.DisplayAlerts = False
                app.ScreenUpdating = False
                progress.Show()
                Application.DoEvents()

                For i = 1 To UBound(AddinGlobals.SheetTitles, 1)
                    If useActiveWorkbook Then
                        progress.TitleLabel.Text = AddinGlobals.SheetTitles(i)
                        Application.DoEvents()
                        progress.Show()
                        sourceSheet = app.Sheets(AddinGlobals.SheetTitles(i))
                    Else
                        progress.TitleLabel.Text = AddinGlobals.SheetTitles(i)
                        Application.DoEvents()
                        progress.Show()
                        ' At most one extra workbook is kept open. Consecutive entries from the
                        ' same file reuse it, and switching to another file closes the previous
                        ' one without saving.
                        If AddinGlobals.WorkbookPaths(i) = currentWorkbook.FullName Then
                            sourceSheet = currentWorkbook.Sheets(AddinGlobals.SheetTitles(i))
                        ElseIf openedWorkbook IsNot Nothing Then
                            If AddinGlobals.WorkbookPaths(i) = openedWorkbook.FullName Then
                                sourceSheet = openedWorkbook.Sheets(AddinGlobals.SheetTitles(i))
                            Else
                                Application.DoEvents()
                                openedWorkbook.Close(False)
                                openedWorkbook = app.Workbooks.Open(AddinGlobals.WorkbookPaths(i))
                                sourceSheet = openedWorkbook.Sheets(AddinGlobals.SheetTitles(i))
                            End If
                        Else
                            openedWorkbook = app.Workbooks.Open(AddinGlobals.WorkbookPaths(i))
                            sourceSheet = openedWorkbook.Sheets(AddinGlobals.SheetTitles(i))
                        End If
                    End If

                    DirectCast(sourceSheet, Excel._Worksheet).Activate()

                    '第一个表：复制标题行并记录字体
                    If i = 1 Then
                        ' Only the first sheet contributes the header, which is the single row
                        ' just above startRow.
                        If startRow > 1 Then
                            CallByName(sourceSheet.Rows(StringResources.StringResources.GetString(56528) & (startRow - 1)), StringResources.StringResources.GetString(13302), CallType.Method)
                            resultSheet.Paste(resultSheet.Rows(StringResources.StringResources.GetString(56528) & (startRow - 1)))
                        End If
                        ' The font is taken from the first data cell of the first sheet. If
                        ' reading it fails, the values stay Nothing and uniform formatting leaves
                        ' the font unchanged.
                        Try
                            fontName = CallByName(CallByName(sourceSheet.Cells(startRow, 1), StringResources.StringResources.GetString(45356), CallType.Get), StringResources.StringResources.GetString(8238), CallType.Get)
                            fontSize = CallByName(CallByName(sourceSheet.Cells(startRow, 1), StringResources.StringResources.GetString(45356), CallType.Get), StringResources.StringResources.GetString(78046), CallType.Get)
                        Catch ex As Exception
                        End Try
                    End If

                    ' The search range ends at the last filled row of the keyword column only.
                    lastRow = 指定列最下行(sourceSheet, columnLetter)
                    unionRange = Nothing

                    '查找包含关键字的行
                    For row = startRow To lastRow
                        rowRange = sourceSheet.Range(columnLetter & row)
                        cellText = ToStr(rowRange.Value)
                        ' Cells for which ToStr gives Nothing are never compared.
                        If cellText IsNot Nothing Then
                            matched = False
                            If exactMatch Then
                                If cellText = keyword Then
                                    matched = True
                                End If
                            ElseIf InStr(LCase(cellText), LCase(keyword), CompareMethod.Binary) > 0 Then
                                matched = True
                            End If
                            If matched Then
                                If mergeRows Then
                                    ' A matched merged cell takes every row of its merged area, so
                                    ' the merged block is copied whole.
                                    If rowRange.MergeCells Is Nothing OrElse rowRange.MergeCells = True Then
                                        rowRange = rowRange.MergeArea.EntireRow
                                    Else
                                        rowRange = sourceSheet.Rows(row)
                                    End If
                                Else
                                    rowRange = sourceSheet.Rows(row)
                                End If
                                ' Matches are collected with Union so each sheet needs only one
                                ' copy and paste. Rows from the same merged area are not counted
                                ' twice.
                                If unionRange Is Nothing Then
                                    unionRange = rowRange
                                Else
                                    unionRange = AddinGlobals.ExcelApp.Union(unionRange, rowRange)
                                End If
                            End If
                        End If
                    Next

                    If unionRange IsNot Nothing Then
                        unionRange.Copy()
                        ' Matched rows may be scattered, but they paste as one contiguous block.
                        ' For example, matches in rows 3, 7 and 8 with currentRow 5 land in rows 6
                        ' to 8.
                        pastedRows = ZHS(unionRange)
                        sourceLink = CStr(CallByName(sourceSheet.Parent, StringResources.StringResources.GetString(356954), CallType.Get) & StringResources.StringResources.GetString(56172) & sourceSheet.Name)
                        resultSheet.Paste(resultSheet.Rows((currentRow + 1) & StringResources.StringResources.GetString(8970) & (currentRow + pastedRows)))
                        If addSource Then
                            ' One entry is added per pasted row, so that sourceLinks(j - startRow)
                            ' later lines up with result row j.
                            For k As Integer = currentRow + 1 To currentRow + pastedRows
                                sourceLinks.Add(sourceLink)
                            Next
                        End If
                        ' Pasting the clipboard again, as values and number formats, over the same
                        ' rows replaces copied formulas with their results. The results then no
                        ' longer depend on the source sheet.
                        CallByName(resultSheet.Rows((currentRow + 1) & StringResources.StringResources.GetString(8970) & (currentRow + pastedRows)), StringResources.StringResources.GetString(38120), CallType.Method, Excel.XlPasteType.xlPasteValuesAndNumberFormats)

                        '添加来源批注
                        If Check1.Checked Then
                            If CallByName(resultSheet.Cells(currentRow + 1, 1), StringResources.StringResources.GetString(245618), CallType.Get) IsNot Nothing Then
                                CallByName(CallByName(resultSheet.Cells(currentRow + 1, 1), StringResources.StringResources.GetString(245618), CallType.Get), StringResources.StringResources.GetString(38084), CallType.Method)
                            End If
                            ' The source note goes on the first result row of each sheet's block.
                            ' Any existing note there is deleted first.
                            CallByName(resultSheet.Cells(currentRow + 1, 1), StringResources.StringResources.GetString(12426), CallType.Method, StringResources.StringResources.GetString(245636) & CallByName(sourceSheet.Parent, StringResources.StringResources.GetString(8238), CallType.Get) & vbLf & StringResources.StringResources.GetString(245652) & CallByName(sourceSheet.Parent, StringResources.StringResources.GetString(245668), CallType.Get) & vbLf & StringResources.StringResources.GetString(245680) & sourceSheet.Name)
                            ' The note shape is scaled from its top-left corner so the three lines
                            ' of source details fit.
                            CallByName(CallByName(CallByName(resultSheet.Cells(currentRow + 1, 1), StringResources.StringResources.GetString(245618), CallType.Get), StringResources.StringResources.GetString(245698), CallType.Get), StringResources.StringResources.GetString(245712), CallType.Method, 2.5, MsoTriState.msoFalse, MsoScaleFrom.msoScaleFromTopLeft)
                            CallByName(CallByName(CallByName(resultSheet.Cells(currentRow + 1, 1), StringResources.StringResources.GetString(245618), CallType.Get), StringResources.StringResources.GetString(245698), CallType.Get), StringResources.StringResources.GetString(245736), CallType.Method, 0.7, MsoTriState.msoFalse, MsoScaleFrom.msoScaleFromTopLeft)
                        End If

                        '写入工作表名行
                        If Check4.Checked Then
                            ' Labels are only written when "写入工作表名" is on. After the first
                            ' labelled block, currentRow is always greater than startRow, so only
                            ' the first block takes the insert branch.
                            If currentRow > startRow Then
                                CallByName(resultSheet.Cells(currentRow, 1), StringResources.StringResources.GetString(44630), CallType.Let, sourceSheet.Name & StringResources.StringResources.GetString(8970))
                            Else
                                ' On the first block, a row is inserted at startRow, which pushes
                                ' the pasted rows down by one so the label sits above them.
                                CallByName(resultSheet.Rows(startRow), StringResources.StringResources.GetString(129166), CallType.Method)
                                CallByName(resultSheet.Cells(startRow, 1), StringResources.StringResources.GetString(44630), CallType.Let, sourceSheet.Name & StringResources.StringResources.GetString(8970))
                                currentRow += 1
                                If addSource Then
                                    sourceLinks.Insert(0, "")
                                End If
                            End If
                            ' Each labelled block leaves currentRow one row past its last data
                            ' row. The next sheet's label goes into that spare row, and the
                            ' decrement after the loop drops the one left unused.
                            currentRow += 1
                            If addSource Then
                                sourceLinks.Add("")
                            End If
                        End If
                        currentRow += pastedRows
                    End If
                Next

                progress.Close()
                ' Hidden source rows arrive hidden, so all result rows are made visible.
                resultSheet.Rows.Hidden = False
                lastColumn = ExcelHelper.GetLastColumn(resultSheet)
                CallByName(CallByName(resultSheet.Parent, StringResources.StringResources.GetString(356974), CallType.Get, 1), StringResources.StringResources.GetString(356992), CallType.Let, False)

                If Check4.Checked Then
                    currentRow -= 1
                End If

                If currentRow >= startRow Then
                    unionRange = resultSheet.Range(resultSheet.Cells(startRow, 1), resultSheet.Cells(currentRow, lastColumn))

                    '添加来源列及超链接
                    If addSource Then
                        ' The links get a new first column, so the copied data shifts one column
                        ' right.
                        CallByName(resultSheet.Columns(1), StringResources.StringResources.GetString(124172), CallType.Method)
                        CallByName(resultSheet.Columns(1), StringResources.StringResources.GetString(12460), CallType.Let, 30)
                        linkArray = sourceLinks.ToArray()
                        ' All links are written in one array assignment. The array length must
                        ' match the rows from startRow to currentRow.
                        resultSheet.Range(resultSheet.Cells(startRow, 1), resultSheet.Cells(currentRow, 1)).Value = ExcelHelper.ToTwoDimensionalArray(linkArray)
                        linkText = ""
                        linkAddress = ""
                        subAddress = ""
                        For j As Integer = startRow To currentRow
                            linkText = sourceLinks(j - startRow)
                            If linkText <> "" Then
                                ' Each link text is a file name and a sheet name joined by the
                                ' resource separator. Part 0 becomes the hyperlink address and
                                ' part 1 the target sheet.
                                linkAddress = ExcelHelper.SplitByDelimiter(linkText, StringResources.StringResources.GetString(56172))(0)
                                subAddress = ExcelHelper.SplitByDelimiter(linkText, StringResources.StringResources.GetString(56172))(1)
                                resultSheet.Hyperlinks.Add(resultSheet.Cells(j, 1), linkAddress, StringResources.StringResources.GetString(21076) & subAddress & StringResources.StringResources.GetString(357028), , linkText)
                            End If
                        Next
                        If startRow > 1 Then
                            CallByName(resultSheet.Cells(startRow - 1, 1), StringResources.StringResources.GetString(21678), CallType.Let, StringResources.StringResources.GetString(357040))
                        End If
                    End If

                    '统一格式
                    If Check3.Checked Then
                        unionRange.ClearFormats()
                        If fontName IsNot Nothing Then
                            unionRange.Font.Name = fontName
                        End If
                        If fontSize IsNot Nothing Then
                            unionRange.Font.Size = fontSize
                        End If
                        unionRange.Borders.LineStyle = Excel.XlLineStyle.xlContinuous
                        unionRange.Borders.Weight = Excel.XlBorderWeight.xlThin
                    End If
                End If

                app.CutCopyMode = False
                app.ScreenUpdating = True
                app.DisplayAlerts = True
                ' Clearing the selections means the next run needs a fresh choice of sheets.
                AddinGlobals.WorkbookPaths = Nothing
                AddinGlobals.SheetTitles = Nothing
                DirectCast(resultSheet, Excel._Worksheet).Activate()
                MsgBox(StringResources.StringResources.GetString(357052), MsgBoxStyle.Information, StringResources.StringResources.GetString(380))
                app = Nothing
                ' Dropping the reference and then collecting lets the Interop wrappers be
                ' released.
                GC.Collect(GC.MaxGeneration)
            Catch ex As Exception
                ' On failure, the extra workbook is closed unsaved and the shared state is reset.
                If openedWorkbook IsNot Nothing Then
                    openedWorkbook.Close(False)
                    openedWorkbook = Nothing
                End If
                If progress IsNot Nothing Then
                    progress.Close()
                End If
                AddinGlobals.RestoreExcelState()
                MsgBox(ex.Message, MsgBoxStyle.Critical, StringResources.StringResources.GetString(380))
            End Try
        End Sub

    End Class
End Namespace
