' Compares the values in the current Excel selection with the same cells in the files listed in
' the workbook's custom document properties. It reads the layout settings and validates the
' selection. It then follows one of two paths. In grid mode it builds a comparison sheet in a new
' workbook: addresses in row 1, the current workbook in row 4 and one row per listed source below
' that. In report mode it joins the values into text, writes it to a temp file and opens that file
' with Shell. Each existing source is opened through OleDb and each selected cell is read with one
' scalar query.
Imports System.Data.OleDb
Imports System.IO
Imports Excel = Microsoft.Office.Interop.Excel

Namespace ExcelExport
    Partial Module ExcelExporter
        Public Sub ExportSelectionToSheet()
            Dim activeSheet As Excel.Worksheet
            Dim connection As OleDbConnection
            Dim sheetName As String
            Dim selectedRange As Excel.Range
            Dim cellValue As Object
            Dim sourceName As String
            Dim sheetFound As Boolean
            Dim reportFile As String
            Dim report As String
            Dim total As Decimal
            Dim targetSheet As Excel.Worksheet
            Dim columnIndex As Integer
            Dim rowIndex As Integer
            Dim titleColumn As String
            Dim headerRow As Integer
            Dim schemaTable As DataTable
            Dim workbook As Excel.Workbook
            Dim address As String
            Dim transposeLayout As Boolean
            Dim numberFormatSetting As String
            Dim outputMode As String
            Dim foundValue As String
            Dim sql As String
            Dim lastRow As Integer
            Dim lastColumn As Integer
            Dim extraText As String

            ' Any exception not handled further down reaches the outer Catch, which calls
            ' RestoreExcelState. This also covers CLng or CDec overflow on setting or cell values.
            Try
                outputMode = ReadSetting(StringTable.Decoder.GetText(619856))
                numberFormatSetting = ReadSetting(StringTable.Decoder.GetText(620174))
                ' The transposed layout is on only when the setting equals one fixed table string.
                ' Any other value, including an empty one, leaves the normal layout.
                transposeLayout = CBool(IIf(ReadSetting(StringTable.Decoder.GetText(620242)) = StringTable.Decoder.GetText(8834), True, False))

                With ExcelApp
                    ' With no workbook open there is nothing to read, so the method returns
                    ' quietly before any Excel state is changed.
                    If GetWorkbookCount(.Workbooks) = 0 Then
                        Return
                    End If
                    workbook = .ActiveWorkbook
                    activeSheet = CType(.ActiveSheet, Excel.Worksheet)
                    connection = New OleDbConnection()
                    ' A member of the custom properties collection is read by name. When it
                    ' returns 0, the user gets a message and nothing is exported.
                    If CallByName(workbook.CustomDocumentProperties, StringTable.Decoder.GetText(7428), CallType.Get) = 0 Then
                        MsgBox(StringTable.Decoder.GetText(693914), MsgBoxStyle.Information, StringTable.Decoder.GetText(10666))
                        Return
                    End If
                    sheetName = activeSheet.Name
                    ' A selection whose type name does not match the expected string ends the
                    ' method without a message.
                    If TypeName(.Selection) <> StringTable.Decoder.GetText(19422) Then
                        Return
                    End If
                    selectedRange = CType(.Selection, Excel.Range)
                    cellValue = Nothing
                    sourceName = ""
                    sheetFound = False
                    sql = ""

                    ' Whole-column or whole-row selections are rejected area by area. A multi-area
                    ' selection fails if any one of its areas spans every row or every column of
                    ' the sheet.
                    For areaIndex As Integer = 1 To selectedRange.Areas.Count
                        If selectedRange.Areas(areaIndex).Rows.Count = activeSheet.Rows.Count Then
                            MsgBox(GetString(693510), MsgBoxStyle.Information, GetString(512))
                            Return
                        End If
                        If selectedRange.Areas(areaIndex).Columns.Count = activeSheet.Columns.Count Then
                            MsgBox(StringTable.Decoder.GetText(693550), MsgBoxStyle.Information, GetString(512))
                            Return
                        End If
                    Next

                    ' Caps the work at 1000 cells, because grid mode writes a column per cell and
                    ' runs one query per cell for each source.
                    If selectedRange.Cells.Count > 1000 Then
                        MsgBox(GetString(693590), MsgBoxStyle.Information, GetString(512))
                        Return
                    End If

                    ' The mode stays empty (report mode) only when the setting is empty and
                    ' exactly one cell is selected. Every other case switches to the grid mode
                    ' string.
                    If outputMode = "" And selectedRange.Cells.Count = 1 Then
                        outputMode = ""
                    Else
                        outputMode = StringTable.Decoder.GetText(620298)
                    End If

                    ' Alerts and screen updates are turned off only after every early Return
                    ' above. So those exits leave Excel untouched, while later exits must restore
                    ' both flags.
                    .ScreenUpdating = False
                    .DisplayAlerts = False
                    reportFile = AppSupport.ApplicationHost.Computer.FileSystem.SpecialDirectories.Temp & StringTable.Decoder.GetText(693724)
                    report = CStr(GetString(693954))
                    total = 0D
                    targetSheet = Nothing
                    columnIndex = 0
                    ' rowIndex starts at 1, so rowIndex+3 is row 4, the current workbook's row.
                    ' Each listed property adds one, so source k lands in row 4+k.
                    rowIndex = 1
                    titleColumn = ""
                    headerRow = 0

                    If outputMode <> "" Then
                        ' The new workbook becomes the active one, so the later ActiveWindow split
                        ' and freeze calls act on the comparison sheet, not on the user's
                        ' workbook.
                        targetSheet = CType(.Workbooks.Add().Sheets(1), Excel.Worksheet)
                    End If

                    If outputMode <> "" Then
                        targetSheet.Range(StringTable.Decoder.GetText(16258)).Value = GetString(694000)
                        targetSheet.Range(GetString(30954)).Value = StringTable.Decoder.GetText(415136)
                        ' A title column is used only when this setting matches the fixed string.
                        ' The column letter comes from another setting, uppercased, or from a
                        ' default table string when that setting is empty.
                        If ReadSetting(StringTable.Decoder.GetText(620198)) = CStr(GetString(8834)) Then
                            targetSheet.Range(StringTable.Decoder.GetText(16286)).Value = StringTable.Decoder.GetText(532836)
                            If ReadSetting(StringTable.Decoder.GetText(620262)) <> "" Then
                                titleColumn = UCase(ReadSetting(StringTable.Decoder.GetText(620262)))
                            Else
                                titleColumn = CStr(GetString(20828))
                            End If
                        End If
                        ' A header row is used only when its setting matches. Its number comes
                        ' from a stored value, or falls back to row 1. A headerRow of 0 later
                        ' means no header row.
                        If ReadSetting(CStr(GetString(620220))) = StringTable.Decoder.GetText(8834) Then
                            targetSheet.Range(StringTable.Decoder.GetText(16482)).Value = GetString(532824)
                            If CStr(ReadSettingValue(StringTable.Decoder.GetText(620280))) <> "" Then
                                headerRow = CLng(CStr(ReadSettingValue(GetString(620280))))
                            Else
                                headerRow = 1
                            End If
                        End If
                        ' Row 4 describes the current workbook: its name in column 1 and the sheet
                        ' name in column 2.
                        CallByName(targetSheet.Cells(rowIndex + 3, 1), CStr(GetString(42828)), CallType.Let, workbook.Name)
                        CallByName(targetSheet.Cells(rowIndex + 3, 2), StringTable.Decoder.GetText(42828), CallType.Let, sheetName)
                        ' Selected cells map to columns from 3 onward, so the first cell goes in
                        ' column 3 and the fifth in column 7. The source rows rely on this same
                        ' enumeration order.
                        For Each cell As Excel.Range In selectedRange
                            columnIndex = columnIndex + 1
                            address = cell.Address(False, False, Excel.XlReferenceStyle.xlA1)
                            ' Error values are replaced by a fixed text so they can still be
                            ' written to the cell.
                            cellValue = ObjectTester.Checker.ToCellValue(cell.Value, True, False)
                            If ObjectTester.Checker.IsErrorValue(cellValue) Then
                                cellValue = StringTable.Decoder.GetText(626040)
                            End If
                            CallByName(targetSheet.Cells(1, columnIndex + 2), CStr(GetString(20302)), CallType.Let, address)
                            If titleColumn <> "" Then
                                ' The title is read from the title column on the same row as the
                                ' selected cell. For a cell in row 8 with title column B, it comes
                                ' from B8 and goes into row 2.
                                CallByName(targetSheet.Cells(rowIndex + 1, columnIndex + 2), StringTable.Decoder.GetText(20302), CallType.Let, activeSheet.Range(titleColumn & CStr(cell.Row)).Value)
                            End If
                            If headerRow <> 0 Then
                                ' The header is read from the header row in the selected cell's
                                ' column and written into row 3.
                                CallByName(targetSheet.Cells(rowIndex + 2, columnIndex + 2), CStr(GetString(20302)), CallType.Let, CallByName(activeSheet.Cells(headerRow, GetRangeColumn(cell)), CStr(GetString(20302)), CallType.Get))
                            End If
                            CallByName(targetSheet.Cells(rowIndex + 3, columnIndex + 2), StringTable.Decoder.GetText(20302), CallType.Let, cellValue)
                        Next
                        ' Writes a marker into the first column to the right of the last value
                        ' column. With 4 selected cells that is column 7.
                        CallByName(targetSheet.Cells(rowIndex + 3, GetRangeCount(selectedRange.Cells) + 2 + 1), CStr(GetString(20302)), CallType.Let, StringTable.Decoder.GetText(37254))
                    End If

                    ' Only properties that pass both tests are treated as sources. Three trailing
                    ' characters of one member must match a fixed string, and a second member must
                    ' equal this workbook's full path. The third member holds the source file
                    ' path.
                    For Each docProperty As Object In workbook.CustomDocumentProperties
                        If Right(CStr(CallByName(docProperty, StringTable.Decoder.GetText(7454), CallType.Get)), 3) = StringTable.Decoder.GetText(47512) Then
                            If CallByName(docProperty, StringTable.Decoder.GetText(42828), CallType.Get) = workbook.FullName Then
                                ' Dir returns an empty string when the file does not exist. A
                                ' missing source still uses a row or report line, so the row
                                ' numbers stay in step with the property order.
                                If Dir(CStr(CallByName(docProperty, CStr(GetString(20302)), CallType.Get)), FileAttribute.Normal) = "" Then
                                    rowIndex = rowIndex + 1
                                    If outputMode <> "" Then
                                        CallByName(targetSheet.Cells(rowIndex + 3, 1), CStr(GetString(42828)), CallType.Let, Trim(CStr(CallByName(docProperty, CStr(GetString(20302)), CallType.Get))))
                                        CallByName(targetSheet.Cells(rowIndex + 3, 2), CStr(GetString(42828)), CallType.Let, StringTable.Decoder.GetText(694886))
                                    Else
                                        report = report & Trim(CStr(CallByName(docProperty, CStr(GetString(20302)), CallType.Get))) & CStr(GetString(694902))
                                    End If
                                Else
                                    sourceName = Trim(CStr(CallByName(docProperty, StringTable.Decoder.GetText(20302), CallType.Get)))
                                    ' The two ErrorCode tests cover every value, so exactly one
                                    ' connection string format is set, with the threshold at 12.
                                    If ErrorCode < 12 Then
                                        connection.ConnectionString = CStr(GetString(694012) & CallByName(docProperty, StringTable.Decoder.GetText(20302), CallType.Get) & StringTable.Decoder.GetText(694166))
                                    End If
                                    If ErrorCode >= 12 Then
                                        connection.ConnectionString = CStr(StringTable.Decoder.GetText(53340) & CallByName(docProperty, CStr(GetString(20302)), CallType.Get) & StringTable.Decoder.GetText(694248))
                                    End If
                                    ' The same connection object is reused for every source. It is
                                    ' closed at the end of each pass, so the next Open starts from
                                    ' a closed state.
                                    Try
                                        connection.Open()
                                    Catch ex As Exception
                                        ' The flags are restored here directly because this branch
                                        ' returns without passing the normal restore at the end.
                                        ExcelApp.DisplayAlerts = True
                                        ExcelApp.ScreenUpdating = True
                                        ' Error number 5 with a matching description offers the
                                        ' user a Yes/No prompt, and Yes starts a process from a
                                        ' table string. Any other open failure falls back to
                                        ' RestoreExcelState. Both cases stop the export.
                                        If Err.Number = 5 AndAlso Err.Description.Contains(CStr(GetString(694334))) Then
                                            extraText = CStr(IIf(IsEnabled, GetString(694386), ""))
                                            If MsgBox(CStr(GetString(694406)) & Err.Description & StringTable.Decoder.GetText(100862) & extraText & CStr(GetString(694420)), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                                Process.Start(StringTable.Decoder.GetText(694670))
                                            End If
                                        Else
                                            AddinGlobals.RestoreExcelState()
                                        End If
                                        Return
                                    End Try
                                    ' Reset for each source so a match in an earlier file cannot
                                    ' carry over.
                                    sheetFound = False
                                    ' The fourth OleDb Tables restriction filters on table type.
                                    ' Catalog, schema and table name are left open, so every table
                                    ' of that type is listed.
                                    schemaTable = connection.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, StringTable.Decoder.GetText(694772)})
                                    For Each schemaRow As DataRow In schemaTable.Rows
                                        ' The sheet counts as present when the table name equals
                                        ' the sheet name plus a suffix, or that same name wrapped
                                        ' in a prefix. Both spellings are checked because either
                                        ' form may be listed.
                                        If schemaRow(CStr(GetString(53538))) = sheetName & CStr(GetString(49070)) Or schemaRow(StringTable.Decoder.GetText(53538)) = StringTable.Decoder.GetText(19700) & sheetName & CStr(GetString(694786)) Then
                                            sheetFound = True
                                            Exit For
                                        End If
                                    Next
                                    schemaTable.Dispose()
                                    schemaTable = Nothing
                                    ' Each existing source takes the next row, whether or not its
                                    ' sheet is found.
                                    rowIndex = rowIndex + 1
                                    If outputMode <> "" Then
                                        CallByName(targetSheet.Cells(rowIndex + 3, 1), CStr(GetString(42828)), CallType.Let, sourceName)
                                    End If
                                    If sheetFound Then
                                        ' The reset keeps this source's values in the same columns
                                        ' as the addresses in row 1.
                                        columnIndex = 0
                                        If outputMode <> "" Then
                                            CallByName(targetSheet.Cells(rowIndex + 3, 2), StringTable.Decoder.GetText(42828), CallType.Let, sheetName)
                                        End If
                                        For Each cell As Excel.Range In selectedRange
                                            columnIndex = columnIndex + 1
                                            address = cell.Address(False, False, Excel.XlReferenceStyle.xlA1)
                                            ' The query is built by concatenation, with the cell's
                                            ' address appearing twice. Each query therefore
                                            ' targets just that one cell on the named sheet.
                                            sql = CStr(GetString(694794)) & sheetName & StringTable.Decoder.GetText(49070) & address & StringTable.Decoder.GetText(11234) & address & StringTable.Decoder.GetText(20110)
                                            cellValue = ExecuteScalar(connection, sql)
                                            If ObjectTester.Checker.IsErrorValue(cellValue) Then
                                                cellValue = StringTable.Decoder.GetText(626040)
                                            End If
                                            ' A missing result or one of a particular type name is
                                            ' shown as a fixed placeholder text.
                                            If cellValue Is Nothing OrElse TypeName(cellValue) = StringTable.Decoder.GetText(413094) Then
                                                cellValue = StringTable.Decoder.GetText(694828)
                                            End If
                                            If TypeName(cellValue) = CStr(GetString(8956)) AndAlso IsNumeric(cellValue) Then
                                                ' AndAlso binds tighter than OrElse, so the prefix
                                                ' is added when the text is longer than 11
                                                ' characters and the method call returns False, or
                                                ' when its first character matches the fixed one.
                                                ' Shorter numeric strings without that first
                                                ' character are left as they are.
                                                If Len(CStr(cellValue)) > 11 AndAlso CallByName(cellValue, CStr(GetString(439808)), CallType.Method, StringTable.Decoder.GetText(15468)) = False OrElse Mid(CStr(cellValue), 1, 1) = StringTable.Decoder.GetText(20444) Then
                                                    cellValue = StringTable.Decoder.GetText(19700) & cellValue
                                                End If
                                            End If
                                            If outputMode <> "" Then
                                                CallByName(targetSheet.Cells(rowIndex + 3, columnIndex + 2), CStr(GetString(20302)), CallType.Let, cellValue)
                                            End If
                                            If outputMode = "" Then
                                                ' Report mode adds one line per cell with the source
                                                ' name and value. Only numeric values go into the
                                                ' running Decimal total.
                                                report = report & sourceName & StringTable.Decoder.GetText(54384) & CStr(cellValue) & CStr(GetString(26766))
                                                If IsNumeric(cellValue) Then
                                                    total = total + CDec(cellValue)
                                                End If
                                            End If
                                        Next
                                    Else
                                        ' When the source lacks the sheet, grid mode notes it in
                                        ' column 2 and report mode adds a line naming both the
                                        ' source and the sheet.
                                        If outputMode <> "" Then
                                            CallByName(targetSheet.Cells(rowIndex + 3, 2), CStr(GetString(42828)), CallType.Let, GetString(694836))
                                        End If
                                        If outputMode = "" Then
                                            report = report & sourceName & StringTable.Decoder.GetText(239886) & sheetName & StringTable.Decoder.GetText(694858)
                                        End If
                                    End If
                                    connection.Close()
                                End If
                            End If
                        End If
                    Next

                    If outputMode <> "" Then
                        With targetSheet
                            .Cells.Font.Size = 11
                            CallByName(.Rows(1), StringTable.Decoder.GetText(35602), CallType.Let, Excel.Constants.xlCenter)
                            CallByName(.Columns(1), StringTable.Decoder.GetText(35602), CallType.Let, Excel.Constants.xlLeft)
                            CallByName(.Columns(2), StringTable.Decoder.GetText(35602), CallType.Let, Excel.Constants.xlLeft)
                            ' The summary row sits just below the last data row. With two sources,
                            ' rowIndex is 3, data ends at row 6 and the summary goes in row 7.
                            CallByName(.Cells(rowIndex + 3 + 1, 2), StringTable.Decoder.GetText(42828), CallType.Let, StringTable.Decoder.GetText(75738))
                            ' The text written to column 3 includes the last data row number, for
                            ' example 6 in the two-source case.
                            CallByName(.Cells(rowIndex + 3 + 1, 3), StringTable.Decoder.GetText(48230), CallType.Let, StringTable.Decoder.GetText(694924) & CStr(rowIndex + 3) & StringTable.Decoder.GetText(6524))
                            If GetRangeCount(selectedRange.Cells) > 1 Then
                                ' A method is invoked by reflection on the summary cell, with the
                                ' rest of that row as its named argument. With a single value
                                ' column there is nothing to extend, so the call is skipped.
                                .Cells(rowIndex + 3 + 1, 3).GetType().InvokeMember(CStr(GetString(188562)), System.Reflection.BindingFlags.InvokeMethod, Nothing, .Cells(rowIndex + 3 + 1, 3), New Object() {.Range(.Cells(rowIndex + 3 + 1, 3), .Cells(rowIndex + 3 + 1, 2 + selectedRange.Cells.Count))}, Nothing, Nothing, New String() {CStr(GetString(89730))})
                            End If
                            foundValue = ""
                            ' Each value column is scanned from row 4 to the last data row. Any
                            ' non-empty result goes two rows below the data.
                            For columnNumber As Integer = 3 To 2 + GetRangeCount(selectedRange.Cells)
                                foundValue = FindValueInRange(targetSheet, columnNumber, 4, rowIndex)
                                If foundValue <> "" Then
                                    CallByName(.Cells(rowIndex + 3 + 2, columnNumber), StringTable.Decoder.GetText(42828), CallType.Let, foundValue)
                                End If
                            Next
                            .Columns.ColumnWidth = 15
                            ' Borders cover rows 1 through the summary row and columns 1 through
                            ' the last value column. Only row 1 gets colour index 19.
                            .Range(.Cells(1, 1), .Cells(rowIndex + 3 + 1, 2 + GetRangeCount(selectedRange.Cells))).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
                            .Range(.Cells(1, 1), .Cells(1, 2 + GetRangeCount(selectedRange.Cells))).Interior.ColorIndex = 19
                            SetDisplayGridlines(ExcelApp.ActiveWindow, False)
                            ' In the normal layout, the first two columns and row 1 stay in view
                            ' while scrolling. The transposed layout sets its own split below.
                            If Not transposeLayout Then
                                ExcelApp.ActiveWindow.SplitColumn = 2
                            End If
                            If Not transposeLayout Then
                                ExcelApp.ActiveWindow.SplitRow = 1
                            End If
                            If Not transposeLayout Then
                                ExcelApp.ActiveWindow.FreezePanes = True
                            End If
                            .Range(StringTable.Decoder.GetText(693688)).HorizontalAlignment = Excel.Constants.xlRight
                            .Range(.Cells(2, 3), .Cells(3, 2 + GetRangeCount(selectedRange.Cells))).HorizontalAlignment = Excel.Constants.xlCenter
                            If Not transposeLayout Then
                                ' When there is no title column, row 2 is empty, so a property is
                                ' applied to that whole row. Row 3 is handled the same way when
                                ' there is no header row.
                                If titleColumn = "" Then
                                    CallByName(.Rows(2), CStr(GetString(36932)), CallType.Let, True)
                                End If
                            End If
                            If Not transposeLayout Then
                                If headerRow = 0 Then
                                    CallByName(.Rows(3), CStr(GetString(36932)), CallType.Let, True)
                                End If
                            End If
                            ' The built-in number format is applied to the data and summary area
                            ' only when no format setting is given.
                            If numberFormatSetting = "" Then
                                .Range(.Cells(4, 3), .Cells(rowIndex + 3 + 1, 2 + selectedRange.Cells.Count)).NumberFormatLocal = StringTable.Decoder.GetText(649274)
                            End If
                        End With

                        If transposeLayout Then
                            ' The block to move runs from row 1 to two rows past the data, across
                            ' every value column plus the marker column. With one source, rowIndex
                            ' is 2 and lastRow is 7, so the block is pasted at row 9.
                            lastRow = rowIndex + 3 + 2
                            lastColumn = GetRangeCount(selectedRange.Cells) + 2 + 1
                            With targetSheet
                                .Range(.Cells(1, 1), .Cells(lastRow, lastColumn)).Copy()
                                .Cells(lastRow + 2, 1).GetType().InvokeMember(CStr(GetString(36538)), System.Reflection.BindingFlags.InvokeMethod, Nothing, .Cells(lastRow + 2, 1), New Object() {Excel.XlPasteType.xlPasteAll, True}, Nothing, Nothing, New String() {CStr(GetString(36566)), CStr(GetString(693702))})
                                ' A method is invoked on the rows named by a table string joined
                                ' with lastRow+1, the rows above the pasted copy.
                                CallByName(.Rows(CStr(GetString(54834)) & CStr(lastRow + 1)), StringTable.Decoder.GetText(36502), CallType.Method)
                                ' The split moves to column 1 and row 2 to suit the pasted layout.
                                SetSplitColumn(ExcelApp.ActiveWindow, 1)
                                SetSplitRow(ExcelApp.ActiveWindow, 2)
                                ExcelApp.ActiveWindow.FreezePanes = True
                                ' Columns 2 and 3 get the same treatment that rows 2 and 3 get in
                                ' the normal layout, depending on whether a title column or header
                                ' row exists.
                                If titleColumn = "" Then
                                    CallByName(.Columns(2), CStr(GetString(36932)), CallType.Let, True)
                                End If
                                If headerRow = 0 Then
                                    CallByName(.Columns(3), StringTable.Decoder.GetText(36932), CallType.Let, True)
                                End If
                                CallByName(.Rows(StringTable.Decoder.GetText(47522)), CStr(GetString(35602)), CallType.Let, Excel.Constants.xlCenter)
                                CallByName(.Cells(2, 1), CStr(GetString(12068)), CallType.Method)
                            End With
                        End If
                    End If

                    If outputMode = "" Then
                        ' The first total covers only the source values. The current cell's value
                        ' is added afterwards, so sources of 10 and 5 print 15 here, and a local
                        ' value of 2 makes the second total 17.
                        report = report & StringTable.Decoder.GetText(693798) & CStr(total) & StringTable.Decoder.GetText(100862)
                        ' In this branch the selection's Value is placed in the text as one value
                        ' through CStr. An error value becomes the fixed placeholder first.
                        cellValue = selectedRange.Value
                        If ObjectTester.Checker.IsErrorValue(cellValue) Then
                            cellValue = GetString(626040)
                        End If
                        ' The report is rebuilt so the current cell's value comes after the source
                        ' lines and the first total, wrapped in the same separator string.
                        report = CStr(GetString(26766)) & report & CStr(GetString(693828)) & CStr(cellValue) & StringTable.Decoder.GetText(26766)
                        If IsNumeric(cellValue) Then
                            total = total + CDec(cellValue)
                        End If
                        report = report & CStr(GetString(693844)) & CStr(total) & CStr(GetString(100862))
                        ' Writing to the temp file overwrites any report left by an earlier run.
                        File.WriteAllText(reportFile, report)
                        ' Shell gets Wait set to False, so the call returns without waiting for
                        ' the opened report.
                        Shell(CStr(GetString(693872)) & reportFile & CStr(GetString(24406)), AppWinStyle.NormalFocus, False, -1)
                    End If

                    ' Normal completion restores both flags. Exceptions rely on RestoreExcelState
                    ' in the outer Catch.
                    .ScreenUpdating = True
                    .DisplayAlerts = True
                End With

            Catch ex As Exception
                AddinGlobals.RestoreExcelState()
            End Try
        End Sub
    End Module
End Namespace
