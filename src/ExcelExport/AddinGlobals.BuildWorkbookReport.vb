' Gathers the values of the selected cells on the active sheet and reads the same cells from other
' workbook files whose paths are held in the active workbook's custom document properties,
' querying each file through OLE DB. After checking the selection, it picks one of two outputs. A
' single cell with an empty configured mode gives a text report, which is written to the temp
' folder and started with Shell. Any other selection gives a grid on the first sheet of a new
' workbook. rowIndex is the shared row cursor: the active workbook's row is at rowIndex + 3, and
' each qualifying property moves it down one row, so the formatting steps use it to find the last
' data row. Screen updating and alerts are off while the work runs and are switched back on at the
' end, when a file fails to open, or through RestoreExcelState on any other error.
Imports System.Data.OleDb
Imports System.IO
Imports Microsoft.VisualBasic.CompilerServices
Imports ResourceStrings
Imports Validation
Imports Excel = Microsoft.Office.Interop.Excel

Namespace ExcelExport
    Partial Module AddinGlobals
        Public Sub BuildWorkbookReport()
            Dim app As Excel.Application
            Dim workbook As Excel.Workbook
            Dim sheet As Excel.Worksheet
            Dim selection As Excel.Range
            Dim cellValue As Object
            Dim linkedPath As String
            Dim sheetFound As Boolean
            Dim reportFile As String
            Dim reportText As String
            Dim total As Decimal
            Dim resultSheet As Excel.Worksheet
            Dim columnIndex As Integer
            Dim rowIndex As Integer
            Dim titleColumn As String
            Dim titleRow As Integer
            Dim docProperty As Object
            Dim formatSheet As Excel.Worksheet
            Dim cellText As String
            Dim col As Integer
            Dim lastRow As Integer
            Dim copySheet As Excel.Worksheet
            Dim schemaTable As DataTable
            Dim sheetName As String
            Dim sql As String
            Dim connection As OleDbConnection
            Dim lastColumn As Integer
            Dim address As String
            Dim areaIndex As Integer
            Dim outputMode As String
            Dim formatOption As String
            Dim compactLayout As Boolean
            Dim bitSuffix As String

            Try
                areaIndex = 0
                ' outputMode starts from a setting but may be replaced below, and formatOption
                ' only controls whether the value cells get a number format near the end.
                outputMode = CStr(ToStringValue(GetResourceString(628514)))
                formatOption = CStr(ToStringValue(StringTable.GetString(628832)))
                ' compactLayout is True only when the stored setting equals the resource string at
                ' 10170, and it selects the copied and pasted layout in the formatting block.
                compactLayout = CBool(IIf(ReadSetting(StringTable.GetString(628900)) = StringTable.GetString(10170), True, False))
                app = ExcelApp
                ' With no workbook open there is nothing to read, so the method returns before any
                ' Excel state is changed.
                If app.Workbooks.Count = 0 Then Exit Sub

                workbook = app.ActiveWorkbook
                sheet = CType(app.ActiveSheet, Excel.Worksheet)
                connection = New OleDbConnection()
                ' A member of the custom-property collection is read by name, and a zero result
                ' stops the method with a message before the selection is checked.
                If CallByName(workbook.CustomDocumentProperties, StringTable.GetString(8212), CallType.Get) = 0 Then
                    MsgBox(GetResourceString(702858), MsgBoxStyle.Information, GetResourceString(11940))
                    Exit Sub
                End If
                sheetName = sheet.Name
                ' The TypeName guard makes the cast to Range on the next statement safe, because a
                ' selected shape or chart returns before the cast.
                If TypeName(app.Selection) <> StringTable.GetString(8906) Then Exit Sub

                selection = CType(app.Selection, Excel.Range)
                cellValue = Nothing
                linkedPath = ""
                sheetFound = False
                sql = ""

                For areaIndex = 1 To selection.Areas.Count
                    ' An area with as many rows as the sheet means whole columns are selected, and
                    ' with as many columns it means whole rows, so both cases are refused before
                    ' the per-cell loops.
                    If selection.Areas(areaIndex).Rows.Count = sheet.Rows.Count Then
                        MsgBox(GetResourceString(702454), MsgBoxStyle.Information, StringTable.GetString(380))
                        Exit Sub
                    End If
                    If selection.Areas(areaIndex).Columns.Count = sheet.Columns.Count Then
                        MsgBox(StringTable.GetString(702494), MsgBoxStyle.Information, GetResourceString(380))
                        Exit Sub
                    End If
                Next

                ' Each linked file runs one query per selected cell, so selections of more than
                ' 1000 cells are refused.
                If selection.Cells.Count > 1000 Then
                    MsgBox(StringTable.GetString(702534), MsgBoxStyle.Information, GetResourceString(380))
                    Exit Sub
                End If

                ' The text report is used only when the mode is empty and exactly one cell is
                ' selected. In every other case the mode becomes the resource string at 628956,
                ' and any non-empty value takes the grid path.
                If outputMode = "" And selection.Cells.Count = 1 Then
                    outputMode = ""
                Else
                    outputMode = CStr(GetResourceString(628956))
                End If

                ' Both flags are turned back on at the end of the method, in the open-failure
                ' handler, or through RestoreExcelState.
                app.ScreenUpdating = False
                app.DisplayAlerts = False
                reportFile = My.Computer.FileSystem.SpecialDirectories.Temp & CStr(GetResourceString(702668))
                reportText = StringTable.GetString(702898)
                total = 0
                resultSheet = Nothing
                columnIndex = 0
                rowIndex = 1
                titleColumn = ""
                titleRow = 0

                ' resultSheet stays Nothing in text mode, so every later write to it sits behind
                ' an outputMode <> "" check.
                If outputMode <> "" Then
                    resultSheet = CType(app.Workbooks.Add().Sheets(1), Excel.Worksheet)
                End If

                If outputMode <> "" Then
                    resultSheet.Range(StringTable.GetString(17648)).Value = GetResourceString(702944)
                    resultSheet.Range(StringTable.GetString(32484)).Value = StringTable.GetString(424052)
                    ' Setting a title column adds the row 2 heading, and setting a title row adds
                    ' the row 3 heading. An unset title row defaults to 1.
                    If ReadSetting(StringTable.GetString(628856)) = CStr(GetResourceString(10170)) Then
                        resultSheet.Range(GetResourceString(17676)).Value = StringTable.GetString(540968)
                        If ReadSetting(StringTable.GetString(628920)) <> "" Then
                            titleColumn = UCase(CStr(ToStringValue(GetResourceString(628920))))
                        Else
                            titleColumn = CStr(GetResourceString(22204))
                        End If
                    End If
                    If CStr(ToStringValue(GetResourceString(628878))) = StringTable.GetString(10170) Then
                        resultSheet.Range(GetResourceString(17872)).Value = StringTable.GetString(540956)
                        If ReadSetting(StringTable.GetString(628938)) = "" Then
                            titleRow = 1
                        Else
                            titleRow = CLng(ReadSetting(StringTable.GetString(628938)))
                        End If
                    End If

                    ' The grid layout puts selected-cell addresses in row 1, title-column values
                    ' in row 2, and title-row values in row 3, starting at column 3. Data rows
                    ' start at row 4 (rowIndex 1 + 3), with the file in column 1 and the sheet in
                    ' column 2.
                    CallByName(resultSheet.Cells(rowIndex + 3, 1), StringTable.GetString(44630), CallType.Let, workbook.Name)
                    CallByName(resultSheet.Cells(rowIndex + 3, 2), StringTable.GetString(44630), CallType.Let, sheetName)

                    ' columnIndex counts the selected cells in enumeration order, so the first
                    ' cell goes to column 3, the second to column 4, and so on.
                    For Each cell As Excel.Range In selection
                        columnIndex += 1
                        address = cell.Address(False, False, Excel.XlReferenceStyle.xlA1)
                        ' Error values are replaced by the fixed string at 634742 so they can be
                        ' written into a cell.
                        cellValue = ExcelHelper.ReadCellValue(cell.Value, True, False)
                        If ExcelHelper.IsErrorValue(cellValue) Then
                            cellValue = StringTable.GetString(634742)
                        End If
                        CallByName(resultSheet.Cells(1, columnIndex + 2), StringTable.GetString(21678), CallType.Let, address)
                        If titleColumn <> "" Then
                            ' The title comes from the same row in the configured column. With
                            ' titleColumn "B" and cell D7, the text is read from B7.
                            CallByName(resultSheet.Cells(rowIndex + 1, columnIndex + 2), StringTable.GetString(21678), CallType.Let, sheet.Range(titleColumn & cell.Row).Value)
                        End If
                        If titleRow <> 0 Then
                            ' The title comes from the same column in the configured row. With
                            ' titleRow 1 and cell D7, the value is read from D1.
                            CallByName(resultSheet.Cells(rowIndex + 2, columnIndex + 2), StringTable.GetString(21678), CallType.Let, CallByName(sheet.Cells(titleRow, cell.Column), StringTable.GetString(21678), CallType.Get))
                        End If
                        CallByName(resultSheet.Cells(rowIndex + 3, columnIndex + 2), StringTable.GetString(21678), CallType.Let, cellValue)
                    Next

                    ' The marker goes one column past the last value column. With 3 selected cells
                    ' it lands in column 6 of row 4.
                    CallByName(resultSheet.Cells(rowIndex + 3, selection.Cells.Count + 2 + 1), CStr(GetResourceString(21678)), CallType.Let, StringTable.GetString(39024))
                End If

                For Each docProperty In workbook.CustomDocumentProperties
                    ' A property qualifies only if its first three characters match the prefix
                    ' string and its second read value is not the active workbook's full path,
                    ' which keeps the workbook from reading itself.
                    If Left(CStr(CallByName(docProperty, StringTable.GetString(8238), CallType.Get)), 3) = StringTable.GetString(49314) Then
                        If CallByName(docProperty, StringTable.GetString(44630), CallType.Get) <> workbook.FullName Then
                            ' Dir returns a non-empty name only when the file exists, so missing
                            ' files go to the Else branch, which records them without opening a
                            ' connection.
                            If Dir(CStr(CallByName(docProperty, StringTable.GetString(21678), CallType.Get)), FileAttribute.Normal) <> "" Then
                                linkedPath = Trim(CStr(CallByName(docProperty, StringTable.GetString(21678), CallType.Get)))
                                ' ExcelVersion chooses between two connection string forms. Below 12
                                ' the first is used, and from 12 up the second.
                                If ExcelVersion < 12 Then
                                    ' The two version checks cannot both pass, so exactly one
                                    ' connection string is set. The same connection object is
                                    ' reused for each file and closed after each one.
                                    connection.ConnectionString = CStr(GetResourceString(702956) & CallByName(docProperty, StringTable.GetString(21678), CallType.Get) & GetResourceString(703110))
                                End If
                                If ExcelVersion >= 12 Then
                                    connection.ConnectionString = CStr(GetResourceString(55128) & CallByName(docProperty, CStr(GetResourceString(21678)), CallType.Get) & StringTable.GetString(703192))
                                End If

                                Try
                                    connection.Open()
                                Catch openError As Exception
                                    ExcelApp.DisplayAlerts = True
                                    ExcelApp.ScreenUpdating = True
                                    If Err.Number = 5 AndAlso Err.Description.Contains(StringTable.GetString(703278)) Then
                                        bitSuffix = CStr(IIf(IsWpsHost, StringTable.GetString(703330), ""))
                                        If MsgBox(StringTable.GetString(703350) & Err.Description & CStr(GetResourceString(105818)) & bitSuffix & StringTable.GetString(703364), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                            Process.Start(CStr(GetResourceString(703614)))
                                        End If
                                    Else
                                        ReportError()
                                    End If
                                    Exit Sub
                                End Try

                                sheetFound = False
                                ' The schema query lists tables of the restricted type, and the
                                ' sheet counts as present if its name matches either of two
                                ' spellings built from sheetName, one of them wrapped in extra
                                ' prefix and suffix strings.
                                schemaTable = connection.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, StringTable.GetString(703716)})
                                For Each schemaRow As DataRow In schemaTable.Rows
                                    If schemaRow(StringTable.GetString(55326)) = sheetName & StringTable.GetString(50872) Or schemaRow(CStr(GetResourceString(55326))) = StringTable.GetString(21076) & sheetName & CStr(GetResourceString(703730)) Then
                                        sheetFound = True
                                        Exit For
                                    End If
                                Next
                                schemaTable.Dispose()
                                schemaTable = Nothing
                                ' rowIndex moves on for each existing file whether or not the
                                ' sheet is found. The second file therefore writes row 6, the
                                ' third writes row 7, and so on.
                                rowIndex += 1

                                If outputMode <> "" Then
                                    CallByName(resultSheet.Cells(rowIndex + 3, 1), CStr(GetResourceString(44630)), CallType.Let, linkedPath)
                                End If

                                If sheetFound Then
                                    columnIndex = 0
                                    If outputMode <> "" Then
                                        CallByName(resultSheet.Cells(rowIndex + 3, 2), CStr(GetResourceString(44630)), CallType.Let, sheetName)
                                    End If
                                    For Each cell As Excel.Range In selection
                                        columnIndex += 1
                                        address = cell.Address(False, False, Excel.XlReferenceStyle.xlA1)
                                        ' The SQL names sheetName and uses the cell address as
                                        ' both ends of the range, so each query reads a single
                                        ' cell of the linked file.
                                        sql = StringTable.GetString(703738) & sheetName & CStr(GetResourceString(50872)) & address & StringTable.GetString(8970) & address & CStr(GetResourceString(21486))
                                        cellValue = QueryScalar(connection, sql)
                                        If ExcelHelper.IsErrorValue(cellValue) Then
                                            cellValue = GetResourceString(634742)
                                        End If
                                        ' A Nothing result, or one whose type name matches the
                                        ' resource, becomes the placeholder text so that the cell
                                        ' and the report still get an entry.
                                        If cellValue Is Nothing OrElse TypeName(cellValue) = CStr(GetResourceString(421124)) Then
                                            cellValue = GetResourceString(703772)
                                        End If
                                        If TypeName(cellValue) = StringTable.GetString(10292) AndAlso IsNumeric(cellValue) Then
                                            ' A numeric string gets the prefix string if it is
                                            ' longer than 11 characters and the member check
                                            ' returns False, or if it starts with the resource
                                            ' character. For example, "123456789012" has 12
                                            ' characters and can qualify.
                                            If (Len(CStr(cellValue)) > 11 AndAlso CallByName(cellValue, CStr(GetResourceString(448076)), CallType.Get, GetResourceString(16858)) = False) OrElse Mid(CStr(cellValue), 1, 1) = CStr(GetResourceString(21820)) Then
                                                cellValue = GetResourceString(21076) & cellValue
                                            End If
                                        End If
                                        If outputMode <> "" Then
                                            CallByName(resultSheet.Cells(rowIndex + 3, columnIndex + 2), CStr(GetResourceString(21678)), CallType.Let, cellValue)
                                        End If
                                        If outputMode = "" Then
                                            ' In text mode each value is appended after its file
                                            ' path, and numeric values are added to total. The
                                            ' active cell's own value is added later.
                                            reportText = reportText & linkedPath & StringTable.GetString(56172) & CStr(cellValue) & StringTable.GetString(28186)
                                            If IsNumeric(cellValue) Then
                                                total += CDec(cellValue)
                                            End If
                                        End If
                                    Next
                                Else
                                    If outputMode <> "" Then
                                        CallByName(resultSheet.Cells(rowIndex + 3, 2), StringTable.GetString(44630), CallType.Let, GetResourceString(703780))
                                    End If
                                    If outputMode = "" Then
                                        ' In text mode, a linked file that lacks the sheet adds a
                                        ' line naming the path and sheetName instead of values.
                                        reportText = reportText & linkedPath & StringTable.GetString(245536) & sheetName & StringTable.GetString(703802)
                                    End If
                                End If

                                connection.Close()
                            Else
                                ' A missing file still takes a row in grid mode, so its row shows
                                ' the trimmed path and a status string in column 2.
                                rowIndex += 1
                                If outputMode = "" Then
                                    reportText = reportText & Trim(CStr(CallByName(docProperty, StringTable.GetString(21678), CallType.Get))) & StringTable.GetString(703846)
                                Else
                                    CallByName(resultSheet.Cells(rowIndex + 3, 1), StringTable.GetString(44630), CallType.Let, Trim(CStr(CallByName(docProperty, CStr(GetResourceString(21678)), CallType.Get))))
                                    CallByName(resultSheet.Cells(rowIndex + 3, 2), StringTable.GetString(44630), CallType.Let, StringTable.GetString(703830))
                                End If
                            End If
                        End If
                    End If
                Next

                If outputMode <> "" Then
                    formatSheet = resultSheet
                    formatSheet.Cells.Font.Size = 11
                    CallByName(formatSheet.Rows(1), StringTable.GetString(37132), CallType.Let, Excel.Constants.xlCenter)
                    CallByName(formatSheet.Columns(1), CStr(GetResourceString(37132)), CallType.Let, Excel.Constants.xlLeft)
                    CallByName(formatSheet.Columns(2), StringTable.GetString(37132), CallType.Let, Excel.Constants.xlLeft)
                    ' The summary row sits just below the last data row. With two linked files,
                    ' rowIndex is 3, data ends at row 6, and the summary is at row 7. Its column 3
                    ' value is built around the number 6.
                    CallByName(formatSheet.Cells(rowIndex + 3 + 1, 2), CStr(GetResourceString(44630)), CallType.Let, GetResourceString(78892))
                    CallByName(formatSheet.Cells(rowIndex + 3 + 1, 3), CStr(GetResourceString(50032)), CallType.Let, CStr(GetResourceString(703868)) & (rowIndex + 3) & CStr(GetResourceString(7412)))
                    If selection.Cells.Count > 1 Then
                        ' With more than one selected cell, a member is called on the column 3
                        ' summary cell, with the summary row range from column 3 to the last value
                        ' column passed as a named argument.
                        NewLateBinding.LateCall(formatSheet.Cells(rowIndex + 3 + 1, 3), Nothing, CStr(GetResourceString(194248)), New Object() {formatSheet.Range(formatSheet.Cells(rowIndex + 3 + 1, 3), formatSheet.Cells(rowIndex + 3 + 1, 2 + selection.Cells.Count))}, New String() {CStr(GetResourceString(94686))}, Nothing, Nothing, True)
                    End If

                    cellText = ""
                    ' For each value column, ReadRangeText gets the sheet, the column, start row 4
                    ' and rowIndex. Any non-empty result is written two rows below the last data
                    ' row.
                    For col = 3 To 2 + selection.Cells.Count
                        cellText = ReadRangeText(resultSheet, col, 4, rowIndex)
                        If cellText <> "" Then
                            CallByName(formatSheet.Cells(rowIndex + 3 + 2, col), CStr(GetResourceString(44630)), CallType.Let, cellText)
                        End If
                    Next

                    formatSheet.Columns.ColumnWidth = 15
                    ' Borders cover the block from A1 to the summary row and the last value
                    ' column, and only the address row is shaded.
                    formatSheet.Range(formatSheet.Cells(1, 1), formatSheet.Cells(rowIndex + 3 + 1, 2 + selection.Cells.Count)).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
                    formatSheet.Range(formatSheet.Cells(1, 1), formatSheet.Cells(1, 2 + selection.Cells.Count)).Interior.ColorIndex = 19
                    ExcelApp.ActiveWindow.DisplayGridlines = False
                    If Not compactLayout Then ExcelApp.ActiveWindow.SplitColumn = 2
                    If Not compactLayout Then ExcelApp.ActiveWindow.SplitRow = 1
                    If Not compactLayout Then ExcelApp.ActiveWindow.FreezePanes = True
                    formatSheet.Range(StringTable.GetString(702632)).HorizontalAlignment = Excel.Constants.xlRight
                    formatSheet.Range(formatSheet.Cells(2, 3), formatSheet.Cells(3, 2 + selection.Cells.Count)).HorizontalAlignment = Excel.Constants.xlCenter
                    If Not compactLayout Then
                        ' When no title column is configured, row 2 has a property set to True.
                        ' Row 3 is handled the same way when no title row is set.
                        If titleColumn = "" Then
                            CallByName(formatSheet.Rows(2), CStr(GetResourceString(38530)), CallType.Let, True)
                        End If
                    End If
                    If Not compactLayout Then
                        If titleRow = 0 Then
                            CallByName(formatSheet.Rows(3), StringTable.GetString(38530), CallType.Let, True)
                        End If
                    End If
                    If formatOption = "" Then
                        ' The number format is applied only when formatOption is empty, covering
                        ' the data and summary rows of the value columns.
                        formatSheet.Range(formatSheet.Cells(4, 3), formatSheet.Cells(rowIndex + 3 + 1, 2 + selection.Cells.Count)).NumberFormatLocal = StringTable.GetString(658192)
                    End If
                    formatSheet = Nothing

                    If compactLayout Then
                        ' lastRow is the ReadRangeText row (rowIndex + 5), and lastColumn includes
                        ' the marker column. The whole block is copied and pasted two rows below
                        ' with named arguments.
                        lastRow = rowIndex + 3 + 2
                        lastColumn = selection.Cells.Count + 2 + 1
                        copySheet = resultSheet
                        copySheet.Range(copySheet.Cells(1, 1), copySheet.Cells(lastRow, lastColumn)).Copy()
                        NewLateBinding.LateCall(copySheet.Cells(lastRow + 2, 1), Nothing, StringTable.GetString(38120), New Object() {Excel.XlPasteType.xlPasteAll, True}, New String() {CStr(GetResourceString(38148)), StringTable.GetString(702646)}, Nothing, Nothing, True)
                        ' The method is called on the row reference that ends at lastRow + 1,
                        ' which is the blank row above the pasted copy. The panes are then frozen
                        ' at column 1 and row 2.
                        CallByName(copySheet.Rows(StringTable.GetString(56528) & (lastRow + 1)), CStr(GetResourceString(38084)), CallType.Method)
                        ExcelApp.ActiveWindow.SplitColumn = 1
                        ExcelApp.ActiveWindow.SplitRow = 2
                        ExcelApp.ActiveWindow.FreezePanes = True
                        ' In this layout columns 2 and 3 are treated the way rows 2 and 3 are in
                        ' the other layout, depending on whether a title column or title row is
                        ' configured.
                        If titleColumn = "" Then
                            CallByName(copySheet.Columns(2), StringTable.GetString(38530), CallType.Let, True)
                        End If
                        If titleRow = 0 Then
                            CallByName(copySheet.Columns(3), StringTable.GetString(38530), CallType.Let, True)
                        End If
                        CallByName(copySheet.Rows(StringTable.GetString(49324)), StringTable.GetString(37132), CallType.Let, Excel.Constants.xlCenter)
                        CallByName(copySheet.Cells(2, 1), StringTable.GetString(13336), CallType.Method)
                        copySheet = Nothing
                    End If
                End If

                If outputMode = "" Then
                    ' Text mode is reached only with a single selected cell, so selection.Value is
                    ' a scalar. It is placed at the start of the report and added to total before
                    ' the final total line.
                    reportText = reportText & StringTable.GetString(702742) & CStr(total) & StringTable.GetString(105818)
                    cellValue = selection.Value
                    If ExcelHelper.IsErrorValue(cellValue) Then
                        cellValue = GetResourceString(634742)
                    End If
                    reportText = CStr(GetResourceString(28186)) & reportText & CStr(GetResourceString(702772)) & CStr(cellValue) & CStr(GetResourceString(28186))
                    If IsNumeric(cellValue) Then
                        total += CDec(cellValue)
                    End If
                    reportText = reportText & CStr(GetResourceString(702788)) & CStr(total) & StringTable.GetString(105818)
                    ' The report is written to the temp path built above, and Shell starts the
                    ' command built around that path without waiting for it.
                    File.WriteAllText(reportFile, reportText)
                    Shell(StringTable.GetString(702816) & reportFile & StringTable.GetString(25808), AppWinStyle.NormalFocus, False, -1)
                End If

                app.ScreenUpdating = True
                app.DisplayAlerts = True
                app = Nothing
            Catch ex As Exception
                ' The outer handler disposes the connection and hands the restoring of Excel's
                ' state to RestoreExcelState.
                If connection IsNot Nothing Then
                    connection.Dispose()
                End If
                RestoreExcelState()
            End Try
        End Sub

    End Module
End Namespace
