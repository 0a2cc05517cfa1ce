' Builds a comparison report for the selected cells. It puts their values in the active workbook
' next to the values at the same addresses on the same-named sheet of every other file listed in
' the workbook's custom document properties. Those files are read through one reused OleDb
' connection, with one query per cell, so they never open in Excel. A single loop over the
' properties feeds one of two outputs. One is a new workbook sheet with a column per selected cell
' and a row per file, which can be transposed. The other, used for a lone cell with no output
' setting, is a text report with numeric totals that is written to a temp file and opened through
' Shell.
Imports System.Data.OleDb
Imports System.IO
Imports Microsoft.VisualBasic.CompilerServices
Imports App.Formatting
Imports App.Localization
Imports Excel = Microsoft.Office.Interop.Excel

Namespace App.Utilities
    Partial Module AddInState

        ''' <summary>
        ''' All settings and selection checks run before ScreenUpdating and DisplayAlerts are
        ''' switched off, so the early Exit Sub paths leave the application state untouched.
        ''' </summary>
        Public Sub ExportWorkbookReport()
            Dim cellAddress As String
            Dim outputMode As String
            Dim formatSetting As String
            Dim app As Excel.Application
            Dim sourceSheet As Excel.Worksheet
            Dim connection As OleDbConnection
            Dim sheetName As String
            Dim selection As Excel.Range
            Dim folderPath As String
            Dim query As String
            Dim textFilePath As String
            Dim reportText As String
            Dim total As Decimal
            Dim reportSheet As Excel.Worksheet
            Dim columnIndex As Integer
            Dim keyColumn As String
            Dim headerRow As Integer
            Dim areaCount As Integer
            Dim cell As Excel.Range
            Dim schemaTable As DataTable
            Dim formatSheet As Excel.Worksheet
            Dim copyRows, copyColumns As Integer
            Dim copySheet As Excel.Worksheet
            Dim cellValue As Object
            Dim lastColumn, colIndex As Integer
            Dim workbook As Excel.Workbook
            Dim rowIndex As Integer
            Dim transposeResult As Boolean
            Dim cellText As String
            Dim sheetFound As Boolean
            Dim extraHint As String

            Try
                outputMode = BuildDisplayText(CStr(GetStringResource(589460)))
                formatSetting = BuildDisplayText(TextTable.GetText(589778))
                ' transposeResult is True only when the display text of this setting equals
                ' text-table entry 14392. It decides between the normal layout with frozen panes
                ' and the pasted, transposed copy built at the end.
                transposeResult = CBool(IIf(BuildDisplayText(TextTable.GetText(589846)) = TextTable.GetText(14392), True, False))
                app = ExcelApp
                ' With no workbook open there is nothing to read, so the method returns without a
                ' message.
                If app.Workbooks.Count = 0 Then
                    Exit Sub
                End If
                workbook = app.ActiveWorkbook
                sourceSheet = CType(app.ActiveSheet, Excel.Worksheet)
                connection = New OleDbConnection()
                ' Reads a property, named by a text-table entry, from the custom document
                ' properties collection. A result of 0 means the workbook has no linked files to
                ' compare, so the user is told and nothing is built.
                If CallByName(workbook.CustomDocumentProperties, TextTable.GetText(87470), CallType.Get) = 0 Then
                    MsgBox(TextTable.GetText(663356), MsgBoxStyle.Information, GetStringResource(114102))
                    Exit Sub
                End If
                sheetName = sourceSheet.Name
                ' The selection's TypeName must match a text-table entry. Otherwise the method
                ' stops, because later code casts it to Excel.Range and enumerates its cells.
                If TypeName(app.Selection) <> TextTable.GetText(4000) Then
                    Exit Sub
                End If
                selection = CType(app.Selection, Excel.Range)
                cellValue = Nothing
                folderPath = ""
                sheetFound = False
                query = ""

                areaCount = GetAreaCount(selection.Areas)
                ' Rejects any area of a multi-area selection whose row count equals the sheet's
                ' row count (a whole column) or whose column count equals the sheet's (a whole
                ' row). Either would make the per-cell loops and per-cell OleDb queries run over
                ' an entire sheet dimension.
                For areaIndex As Integer = 1 To areaCount
                    If GetRangeCount(selection.Areas(areaIndex).Rows) = sourceSheet.Rows.Count Then
                        MsgBox(GetStringResource(662952), MsgBoxStyle.Information, TextTable.GetText(4056))
                        Exit Sub
                    End If
                    If selection.Areas(areaIndex).Columns.Count = sourceSheet.Columns.Count Then
                        MsgBox(TextTable.GetText(662992), MsgBoxStyle.Information, TextTable.GetText(4056))
                        Exit Sub
                    End If
                Next
                ' More than 1000 cells is refused, since each cell costs one query per linked
                ' file.
                If selection.Cells.Count > 1000 Then
                    MsgBox(TextTable.GetText(663032), MsgBoxStyle.Information, TextTable.GetText(4056))
                    Exit Sub
                End If

                ' Text mode (outputMode empty) survives only when the setting is empty and exactly
                ' one cell is selected. Every other case is forced into sheet mode, so later code
                ' can treat selection.Value as a single value in text mode.
                If outputMode = "" And GetRangeCount(selection.Cells) = 1 Then
                    outputMode = ""
                Else
                    outputMode = TextTable.GetText(589902)
                End If

                app.ScreenUpdating = False
                app.DisplayAlerts = False
                textFilePath = My.Computer.FileSystem.SpecialDirectories.Temp & CStr(GetStringResource(663166))
                reportText = CStr(GetStringResource(663396))
                total = 0D
                reportSheet = Nothing
                columnIndex = 0
                rowIndex = 1
                keyColumn = ""
                headerRow = 0

                ' In sheet mode the report goes to the first sheet of a brand-new workbook. Adding
                ' it also makes that workbook active, which the window calls further down rely on.
                If outputMode <> "" Then
                    reportSheet = CType(app.Workbooks.Add().Sheets(1), Excel.Worksheet)
                End If

                If outputMode <> "" Then
                    reportSheet.Range(GetStringResource(828)).Value = TextTable.GetText(663442)
                    reportSheet.Range(GetStringResource(16062)).Value = TextTable.GetText(390634)
                    ' Turns on the key-column row when the setting matches entry 14392. The column
                    ' comes from the named setting or a default resource, and it is trimmed
                    ' because it is concatenated straight into a cell address at the key lookup
                    ' below.
                    If BuildDisplayText(CStr(GetStringResource(589802))) = TextTable.GetText(14392) Then
                        reportSheet.Range(GetStringResource(856)).Value = GetStringResource(503940)
                        If BuildDisplayText(CStr(GetStringResource(589866))) = "" Then
                            keyColumn = CStr(GetStringResource(5582))
                        Else
                            keyColumn = Trim(CStr(ResolveByName(TextTable.GetText(589866))))
                        End If
                    End If
                    If BuildDisplayText(TextTable.GetText(589824)) = CStr(GetStringResource(14392)) Then
                        reportSheet.Range(TextTable.GetText(1060)).Value = GetStringResource(503928)
                        ' headerRow defaults to 1. Otherwise it is parsed via CLng and CInt, so
                        ' non-numeric setting text throws and ends in the outer Catch. A value of
                        ' 0 means no header row is written.
                        If BuildDisplayText(CStr(GetStringResource(589884))) = "" Then
                            headerRow = 1
                        Else
                            headerRow = CInt(CLng(BuildDisplayText(CStr(GetStringResource(589884)))))
                        End If
                    End If
                    ' Report layout: row 1 holds cell addresses, row 2 key values, row 3 header
                    ' values, and row rowIndex+3 holds data. Since rowIndex starts at 1, the
                    ' active workbook's own values land on row 4, with its name in column 1 and
                    ' the sheet name in column 2.
                    CallByName(reportSheet.Cells(rowIndex + 3, 1), TextTable.GetText(28430), CallType.Let, workbook.Name)
                    CallByName(reportSheet.Cells(rowIndex + 3, 2), TextTable.GetText(28430), CallType.Let, sheetName)

                    ' Enumeration order of the selection fixes the column order. Selected cell n
                    ' always goes to report column n+2, and the linked-file loop later walks the
                    ' selection in the same order so values stay aligned.
                    For Each cell In selection
                        columnIndex += 1
                        cellAddress = cell.Address(False, False, Excel.XlReferenceStyle.xlA1)
                        ' Error values are replaced by a resource text, so no Excel error value
                        ' reaches the report.
                        cellValue = CellValueHelper.NormalizeValue(cell.Value, True, False)
                        If CellValueHelper.IsError(cellValue) Then
                            cellValue = GetStringResource(595802)
                        End If
                        CallByName(reportSheet.Cells(1, columnIndex + 2), CStr(GetStringResource(5056)), CallType.Let, cellAddress)
                        If keyColumn <> "" Then
                            ' Looks up the key cell on the source row. For example, a key column
                            ' "B" and a selected cell on row 7 read sourceSheet.Range("B7").
                            CallByName(reportSheet.Cells(rowIndex + 1, columnIndex + 2), CStr(GetStringResource(5056)), CallType.Let, sourceSheet.Range(keyColumn & GetRangeRow(cell)).Value)
                        End If
                        If headerRow <> 0 Then
                            ' The header value is read from the configured header row in the same
                            ' column as the selected cell.
                            CallByName(reportSheet.Cells(rowIndex + 2, columnIndex + 2), CStr(GetStringResource(5056)), CallType.Let, CallByName(sourceSheet.Cells(headerRow, cell.Column), TextTable.GetText(5056), CallType.Get))
                        End If
                        CallByName(reportSheet.Cells(rowIndex + 3, columnIndex + 2), TextTable.GetText(5056), CallType.Let, cellValue)
                    Next
                    ' Writes a text entry one column past the last selected cell of row 4. With 3
                    ' selected cells that is column 6.
                    CallByName(reportSheet.Cells(rowIndex + 3, selection.Cells.Count + 2 + 1), TextTable.GetText(5056), CallType.Let, TextTable.GetText(22394))
                End If

                For Each docProperty As Object In workbook.CustomDocumentProperties
                    ' Only properties whose name (the property read via entry 10388) starts with
                    ' the 3-character resource prefix count as linked files.
                    If Left(CStr(CallByName(docProperty, TextTable.GetText(10388), CallType.Get)), 3) <> CStr(GetStringResource(33186)) Then
                        Continue For
                    End If
                    ' Skips properties whose entry-28430 value equals this workbook's FullName, so
                    ' the active file is never compared with itself.
                    If Not (CallByName(docProperty, TextTable.GetText(28430), CallType.Get) <> workbook.FullName) Then
                        Continue For
                    End If

                    ' Dir returns an empty string when the linked path does not exist. Such a file
                    ' still takes a report row (or a text line) with a marker text and is not
                    ' queried.
                    If Dir(CStr(CallByName(docProperty, CStr(GetStringResource(5056)), CallType.Get)), FileAttribute.Normal) = "" Then
                        rowIndex += 1
                        If outputMode <> "" Then
                            CallByName(reportSheet.Cells(rowIndex + 3, 1), TextTable.GetText(28430), CallType.Let, ResolveFolderPath(CStr(CallByName(docProperty, TextTable.GetText(5056), CallType.Get)), True))
                            CallByName(reportSheet.Cells(rowIndex + 3, 2), CStr(GetStringResource(28430)), CallType.Let, TextTable.GetText(664328))
                        Else
                            reportText = reportText & ResolveFolderPath(CStr(CallByName(docProperty, TextTable.GetText(5056), CallType.Get)), True) & CStr(GetStringResource(664344))
                        End If
                        Continue For
                    End If

                    folderPath = ResolveFolderPath(CStr(CallByName(docProperty, CStr(GetStringResource(5056)), CallType.Get)), True)
                    ' The connection string is picked by ExcelVersion, below 12 versus 12 or
                    ' higher. The linked file path is placed between a resource prefix and a
                    ' suffix. One connection object is reused, with a new string and an Open/Close
                    ' pair for each file.
                    If ExcelVersion < 12 Then
                        connection.ConnectionString = CStr(GetStringResource(663454) & CallByName(docProperty, CStr(GetStringResource(5056)), CallType.Get) & TextTable.GetText(663608))
                    End If
                    If ExcelVersion >= 12 Then
                        connection.ConnectionString = CStr(TextTable.GetText(39074) & CallByName(docProperty, CStr(GetStringResource(5056)), CallType.Get) & TextTable.GetText(663690))
                    End If

                    ' A failed Open restores alerts and screen updating itself before Exit Sub,
                    ' because the outer cleanup at the end of the method is skipped.
                    Try
                        connection.Open()
                    Catch ex As Exception
                        ExcelApp.DisplayAlerts = True
                        ExcelApp.ScreenUpdating = True
                        ' Err.Number 5 with a description containing a specific entry gets a
                        ' Yes/No prompt, plus an extra hint when IsAddinActive, and Yes starts a
                        ' process from a resource string. Any other failure goes to
                        ' ShowConnectionError.
                        If Err.Number <> 5 OrElse Not Err.Description.Contains(TextTable.GetText(663776)) Then
                            ShowConnectionError()
                        Else
                            extraHint = CStr(IIf(IsAddinActive, GetStringResource(663828), ""))
                            If MsgBox(CStr(GetStringResource(663848)) & Err.Description & CStr(GetStringResource(86750)) & extraHint & CStr(GetStringResource(663862)), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                Process.Start(CStr(GetStringResource(664112)))
                            End If
                        End If
                        Exit Sub
                    End Try

                    sheetFound = False
                    ' Lists the file's tables through the OleDb schema API, filtered by a type
                    ' entry. The sheet counts as found when the table-name column equals the sheet
                    ' name with a suffix, or the sheet name wrapped in a prefix and another
                    ' suffix, so both name forms the provider may return are accepted.
                    schemaTable = connection.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, TextTable.GetText(664214)})
                    For Each schemaRow As DataRow In schemaTable.Rows
                        If schemaRow(TextTable.GetText(39272)) = sheetName & TextTable.GetText(34730) Or schemaRow(CStr(GetStringResource(39272))) = CStr(GetStringResource(4322)) & sheetName & TextTable.GetText(664228) Then
                            sheetFound = True
                            Exit For
                        End If
                    Next
                    schemaTable.Dispose()
                    schemaTable = Nothing

                    ' Every existing linked file gets exactly one row, whether or not its sheet is
                    ' found. rowIndex is therefore the count of processed files plus 1.
                    rowIndex += 1
                    If outputMode <> "" Then
                        CallByName(reportSheet.Cells(rowIndex + 3, 1), TextTable.GetText(28430), CallType.Let, folderPath)
                    End If

                    If sheetFound Then
                        columnIndex = 0
                        If outputMode <> "" Then
                            CallByName(reportSheet.Cells(rowIndex + 3, 2), CStr(GetStringResource(28430)), CallType.Let, sheetName)
                        End If
                        For Each linkedCell As Excel.Range In selection
                            columnIndex += 1
                            cellAddress = linkedCell.Address(False, False, Excel.XlReferenceStyle.xlA1)
                            ' Each query targets a one-cell range, with the address used as both
                            ' start and end, on the matching sheet. QueryCellValue returns that
                            ' single value.
                            query = TextTable.GetText(664236) & sheetName & TextTable.GetText(34730) & cellAddress & CStr(GetStringResource(10490)) & cellAddress & TextTable.GetText(4856)
                            cellValue = QueryCellValue(connection, query)
                            If CellValueHelper.IsError(cellValue) Then
                                cellValue = GetStringResource(595802)
                            End If
                            ' Nothing, or a value whose TypeName matches a resource entry, is
                            ' shown as placeholder text instead of an empty cell.
                            If cellValue Is Nothing OrElse TypeName(cellValue) = CStr(GetStringResource(388624)) Then
                                cellValue = TextTable.GetText(664270)
                            End If
                            If TypeName(cellValue) = CStr(GetStringResource(4306)) AndAlso IsNumeric(cellValue) Then
                                ' A numeric string gets a resource prefix in two cases: it is
                                ' longer than 11 characters and a method call on it (named by an
                                ' entry, with a resource argument) returns False, or its first
                                ' character matches an entry.
                                If (Len(CStr(cellValue)) > 11 AndAlso CallByName(cellValue, TextTable.GetText(414534), CallType.Method, GetStringResource(11046)) = False) OrElse Mid(CStr(cellValue), 1, 1) = TextTable.GetText(5198) Then
                                    cellValue = GetStringResource(4322) & cellValue
                                End If
                            End If
                            If outputMode <> "" Then
                                CallByName(reportSheet.Cells(rowIndex + 3, columnIndex + 2), TextTable.GetText(5056), CallType.Let, cellValue)
                            Else
                                ' In text mode each value becomes a line of path plus value, and
                                ' only values IsNumeric accepts are added to total.
                                reportText = reportText & folderPath & TextTable.GetText(40148) & CStr(cellValue) & TextTable.GetText(11892)
                                If IsNumeric(cellValue) Then
                                    total = total + CDec(cellValue)
                                End If
                            End If
                        Next
                    Else
                        ' When the sheet is missing from the linked file, the row or text line
                        ' records the file with a not-found marker instead of values.
                        If outputMode <> "" Then
                            CallByName(reportSheet.Cells(rowIndex + 3, 2), CStr(GetStringResource(28430)), CallType.Let, TextTable.GetText(664278))
                        Else
                            reportText = reportText & folderPath & TextTable.GetText(223044) & sheetName & TextTable.GetText(664300)
                        End If
                    End If
                    ' The connection is closed before the next property so it can be opened again
                    ' with a new connection string.
                    connection.Close()
                Next

                If outputMode <> "" Then
                    formatSheet = reportSheet
                    formatSheet.Cells.Font.Size = 11
                    CallByName(formatSheet.Rows(1), CStr(GetStringResource(20718)), CallType.Let, Excel.Constants.xlCenter)
                    CallByName(formatSheet.Columns(1), TextTable.GetText(20718), CallType.Let, Excel.Constants.xlLeft)
                    CallByName(formatSheet.Columns(2), TextTable.GetText(20718), CallType.Let, Excel.Constants.xlLeft)
                    ' The summary row is one below the last data row. With 2 linked files rowIndex
                    ' is 3, so data fills rows 4 to 6 and the label and formula go on row 7. The
                    ' formula text embeds rowIndex+3, the last data row.
                    CallByName(formatSheet.Cells(rowIndex + 3 + 1, 2), CStr(GetStringResource(28430)), CallType.Let, TextTable.GetText(61522))
                    CallByName(formatSheet.Cells(rowIndex + 3 + 1, 3), CStr(GetStringResource(33890)), CallType.Let, TextTable.GetText(664366) & (rowIndex + 3) & TextTable.GetText(9360))
                    If GetRangeCount(selection.Cells) > 1 Then
                        ' For more than one selected cell, a late-bound method is called on the
                        ' summary cell. It receives the range from that cell to the last report
                        ' column, extending the formula across all columns.
                        NewLateBinding.LateCall(formatSheet.Cells(rowIndex + 3 + 1, 3), Nothing, TextTable.GetText(174004), New Object() {formatSheet.Range(formatSheet.Cells(rowIndex + 3 + 1, 3), formatSheet.Cells(rowIndex + 3 + 1, 2 + GetRangeCount(selection.Cells)))}, New String() {CStr(GetStringResource(75526))}, Nothing, Nothing, True)
                    End If
                    cellText = ""
                    lastColumn = 2 + selection.Cells.Count
                    ' The row two below the last data row (row 8 in the example above) gets, for
                    ' each report column, the text ReadRangeText builds from rows 4 to rowIndex+3.
                    ' Empty results leave the cell blank.
                    For colIndex = 3 To lastColumn
                        cellText = ReadRangeText(reportSheet, colIndex, 4, rowIndex)
                        If cellText <> "" Then
                            CallByName(formatSheet.Cells(rowIndex + 3 + 2, colIndex), TextTable.GetText(28430), CallType.Let, cellText)
                        End If
                    Next
                    formatSheet.Columns.ColumnWidth = 15
                    ' Borders cover rows 1 through the summary row and columns 1 through selection
                    ' count + 2. Header row 1 of the same width gets interior color index 19.
                    formatSheet.Range(formatSheet.Cells(1, 1), formatSheet.Cells(rowIndex + 3 + 1, 2 + selection.Cells.Count)).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
                    formatSheet.Range(formatSheet.Cells(1, 1), formatSheet.Cells(1, 2 + selection.Cells.Count)).Interior.ColorIndex = 19
                    SetDisplayGridlines(ExcelApp.ActiveWindow, False)
                    If Not transposeResult Then
                        ExcelApp.ActiveWindow.SplitColumn = 2
                        SetSplitRow(ExcelApp.ActiveWindow, 1)
                        SetFreezePanes(ExcelApp.ActiveWindow, True)
                    End If
                    formatSheet.Range(TextTable.GetText(663130)).HorizontalAlignment = Excel.Constants.xlRight
                    formatSheet.Range(formatSheet.Cells(2, 3), formatSheet.Cells(3, 2 + GetRangeCount(selection.Cells))).HorizontalAlignment = Excel.Constants.xlCenter
                    ' Without a key column, row 2 has no content, so a property named by an entry
                    ' is set True on it. The same is done for row 3 when headerRow is 0. In
                    ' transposed mode this moves to columns 2 and 3 instead.
                    If Not transposeResult AndAlso keyColumn = "" Then
                        CallByName(formatSheet.Rows(2), TextTable.GetText(22072), CallType.Let, True)
                    End If
                    If Not transposeResult AndAlso headerRow = 0 Then
                        CallByName(formatSheet.Rows(3), CStr(GetStringResource(22072)), CallType.Let, True)
                    End If
                    If formatSetting = "" Then
                        ' The number format is applied to the value block only when the format
                        ' setting is empty, leaving a configured format to the user.
                        formatSheet.Range(formatSheet.Cells(4, 3), formatSheet.Cells(rowIndex + 3 + 1, 2 + GetRangeCount(selection.Cells))).NumberFormatLocal = GetStringResource(619310)
                    End If
                    formatSheet = Nothing

                    If transposeResult Then
                        ' The transposed copy covers rows 1 to rowIndex+5 and columns 1 to
                        ' count+3. With 3 cells and 2 files that is 8 rows by 6 columns, pasted at
                        ' row 10 with two named arguments.
                        copyRows = rowIndex + 3 + 2
                        copyColumns = selection.Cells.Count + 2 + 1
                        copySheet = reportSheet
                        copySheet.Range(copySheet.Cells(1, 1), copySheet.Cells(copyRows, copyColumns)).Copy()
                        NewLateBinding.LateCall(copySheet.Cells(copyRows + 2, 1), Nothing, TextTable.GetText(21678), New Object() {Excel.XlPasteType.xlPasteAll, True}, New String() {TextTable.GetText(21706), CStr(GetStringResource(663144))}, Nothing, Nothing, True)
                        ' Rows from an entry-defined start up to copyRows+1 are passed to a method
                        ' named by a resource, which acts on the original block sitting above the
                        ' pasted copy.
                        CallByName(copySheet.Rows(TextTable.GetText(40598) & (copyRows + 1)), CStr(GetStringResource(21630)), CallType.Method)
                        SetSplitColumn(ExcelApp.ActiveWindow, 1)
                        ExcelApp.ActiveWindow.SplitRow = 2
                        ExcelApp.ActiveWindow.FreezePanes = True
                        If keyColumn = "" Then
                            CallByName(copySheet.Columns(2), CStr(GetStringResource(22072)), CallType.Let, True)
                        End If
                        If headerRow = 0 Then
                            CallByName(copySheet.Columns(3), CStr(GetStringResource(22072)), CallType.Let, True)
                        End If
                        CallByName(copySheet.Rows(TextTable.GetText(392738)), TextTable.GetText(20718), CallType.Let, Excel.Constants.xlCenter)
                        CallByName(copySheet.Cells(2, 1), TextTable.GetText(9266), CallType.Method)
                        copySheet = Nothing
                    End If
                End If

                ' Text mode: the linked values' total is appended first. The report is then
                ' wrapped with the current cell's value, that value is added to total, and the
                ' combined total is appended.
                If outputMode = "" Then
                    reportText = reportText & CStr(GetStringResource(663240)) & total & TextTable.GetText(86750)
                    cellValue = selection.Value
                    If CellValueHelper.IsError(cellValue) Then
                        cellValue = TextTable.GetText(595802)
                    End If
                    reportText = TextTable.GetText(11892) & reportText & CStr(GetStringResource(663270)) & CStr(cellValue) & CStr(GetStringResource(11892))
                    If IsNumeric(cellValue) Then
                        total = total + CDec(cellValue)
                    End If
                    reportText = reportText & CStr(GetStringResource(663286)) & total & TextTable.GetText(86750)
                    ' The text is written to a fixed name in the temp directory, replacing any
                    ' earlier report, and opened by a Shell command built around that path. Shell
                    ' does not wait for it.
                    File.WriteAllText(textFilePath, reportText)
                    Shell(TextTable.GetText(663314) & textFilePath & TextTable.GetText(9326), AppWinStyle.NormalFocus, False, -1)
                End If

                app.ScreenUpdating = True
                app.DisplayAlerts = True
                app = Nothing
            Catch ex As Exception
                ' On any unexpected failure the connection is disposed and ReportError is called.
                ' The partly built report workbook stays open.
                If connection IsNot Nothing Then
                    connection.Dispose()
                End If
                ReportError()
            End Try
        End Sub

    End Module
End Namespace
