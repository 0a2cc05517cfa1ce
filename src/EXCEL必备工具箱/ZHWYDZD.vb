' Turns one bank statement sheet into a new three-column workbook of signed amount, summary and
' date, and saves that workbook to the desktop. The source is the active sheet, a file picked in a
' dialog, or a path passed in for unattended runs. Each candidate bank configuration in
' SettingValues is checked against the sheet's header row until one matches. The data rows under
' that header are then read and normalised. Rows whose amount works out to zero are dropped. A
' source workbook that this routine opened itself is closed without saving, while one the user
' already had open is left open.
Imports System.IO
Imports ExcelExport
Imports ResourceStrings
Imports Validation
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class ZhwyDialog
        Inherits Form

        '数据归集
        Private Sub ImportWorkbook(Optional filePath As String = "")
            Dim sourceSheet As Excel.Worksheet
            Dim openFullNames As List(Of String)
            Dim openNames As List(Of String)
            Dim bankName As String
            Dim cellText As String
            Dim headerRow As Integer
            Dim dateColumn As String
            Dim summaryColumn As String
            Dim creditColumn As String
            Dim dateTitle As String
            Dim summaryTitle As String
            Dim signTitle As String
            Dim amountTitle As String
            Dim creditTitle As String
            Dim amountMode As Integer
            Dim savePath As String
            Dim openDialog As OpenFileDialog
            Dim lastFolder As String
            Dim configParts() As String
            Dim headerSheet As Excel.Worksheet
            Dim dataSheet As Excel.Worksheet
            Dim lastRow As Integer
            Dim outputRow As Integer
            Dim amount As Decimal
            Dim debitAmount As Decimal
            Dim creditAmount As Decimal
            Dim cellValue As Object
            Dim dateText As String
            Dim cellDate As Date
            Dim textLength As Integer
            Dim targetSheet As Excel.Worksheet
            Dim amountColumn As String
            Dim signColumn As String
            Dim summary As String
            Dim outputData(,) As Object
            Dim bankNames As List(Of String)

            Try
                Dim workbookPath As String = filePath
                Dim sourceBook As Excel.Workbook = Nothing
                Dim headerMatched As Boolean
                sourceSheet = Nothing
                ' Two lists of open workbooks are taken: one of full paths and one of bare file
                ' names. The path list decides whether the source may be reused and, later,
                ' whether this routine owns it and must close it.
                openFullNames = ExcelHelper.GetOpenWorkbookNames(True)
                openNames = ExcelHelper.GetOpenWorkbookNames(False)

                If filePath = "" Then
                    If RadioButton3.Checked Then
                        If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                            MsgBox(StringTable.GetString(679434), MsgBoxStyle.Information, StringTable.GetString(380))
                            Exit Sub
                        End If
                        ' In active-sheet mode the workbook is already open, so its FullName is in
                        ' openFullNames and every later close check leaves it open.
                        sourceSheet = AddinGlobals.ExcelApp.ActiveSheet
                        sourceBook = sourceSheet.Parent
                        workbookPath = sourceBook.FullName
                        If ExcelHelper.IsSheetInvalid(sourceSheet, False) Then
                            MsgBox(StringTable.GetString(679478), MsgBoxStyle.Information, StringTable.GetString(380))
                            Exit Sub
                        End If
                    End If
                End If

                If filePath = "" Then
                    If RadioButton4.Checked Then
                        openDialog = New OpenFileDialog
                        lastFolder = CStr(AddinGlobals.ReadSetting(StringTable.GetString(17186)))
                        If My.Computer.FileSystem.DirectoryExists(lastFolder) Then
                            openDialog.InitialDirectory = lastFolder
                        End If
                        openDialog.Filter = StringTable.GetString(679518)
                        openDialog.Title = StringTable.GetString(679580)
                        ' The form is hidden while the dialog is up and shown again on both the
                        ' cancel path and the success path. The chosen folder is saved so the next
                        ' dialog starts there.
                        Me.Hide()
                        If openDialog.ShowDialog() <> DialogResult.OK Then
                            Me.Show()
                            Exit Sub
                        End If
                        workbookPath = openDialog.FileName
                        AddinGlobals.SaveSetting(StringTable.GetString(17186), AddinGlobals.GetParentPath(workbookPath))
                        Me.Show()
                    End If
                End If

                ' This branch covers both a path passed in by the caller and a file picked in the
                ' dialog.
                If filePath <> "" OrElse RadioButton4.Checked Then
                    If openFullNames.Contains(workbookPath) Then
                        sourceBook = AddinGlobals.ExcelApp.Workbooks(Path.GetFileName(workbookPath))
                    ElseIf openNames.Contains(Path.GetFileName(workbookPath)) Then
                        MsgBox(StringTable.GetString(28108) & IIf(AddinGlobals.IsWpsHost, StringTable.GetString(28132), StringTable.GetString(28142)) & StringTable.GetString(28156) & StringTable.GetString(28186) & StringTable.GetString(28186) & StringTable.GetString(28194) & Path.GetFileName(workbookPath) & StringTable.GetString(28218) & workbookPath & StringTable.GetString(28232), MsgBoxStyle.Critical, StringTable.GetString(380))
                        Exit Sub
                    Else
                        ' At least one workbook is made to exist before the open call.
                        If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                            AddinGlobals.ExcelApp.Workbooks.Add()
                        End If
                        Try
                            AddinGlobals.ExcelApp.ScreenUpdating = False
                            ' The file is opened without updating links. If opening fails and the
                            ' error message contains the stored text, the routine exits quietly;
                            ' any other error is reported first.
                            sourceBook = AddinGlobals.ExcelApp.Workbooks.Open(workbookPath, False)
                            AddinGlobals.ExcelApp.ScreenUpdating = True
                        Catch ex As Exception
                            AddinGlobals.ExcelApp.ScreenUpdating = True
                            If Not ex.Message.Contains(StringTable.GetString(13168)) Then
                                AddinGlobals.ReportError()
                            End If
                            Exit Sub
                        End Try
                    End If
                    ' Only the opened workbook's active sheet is read.
                    sourceSheet = sourceBook.ActiveSheet
                End If

                bankName = Trim(ComYH.Text)
                cellText = ""
                headerRow = 0
                amountMode = 0
                dateColumn = ""
                summaryColumn = ""
                amountColumn = ""
                signColumn = ""
                signTitle = ""
                creditColumn = ""
                creditTitle = ""
                bankNames = New List(Of String)
                ' The combo box's bank is tried first. In batch mode every other configured bank
                ' follows, in key order, without duplicates. An empty combo box adds nothing, so
                ' interactive mode then has no candidate at all.
                If bankName <> "" Then
                    bankNames.Add(bankName)
                End If
                If filePath <> "" Then
                    For Each key As String In SettingValues.Keys
                        If Not bankNames.Contains(key) Then
                            bankNames.Add(key)
                        End If
                    Next
                End If

                headerMatched = False
                ' The loop variable reuses bankName, so after Exit For it holds the configuration
                ' that matched. That name is later used in the output file name.
                For Each bankName In bankNames
                    ' An unknown bank is skipped in batch mode. Interactively the user is told,
                    ' and the source is closed if it was opened here.
                    If Not SettingValues.Keys.Contains(bankName) Then
                        If filePath <> "" Then Continue For
                        MsgBox(bankName & StringTable.GetString(679602), MsgBoxStyle.Information, StringTable.GetString(380))
                        If Not openFullNames.Contains(workbookPath) Then sourceBook.Close(False)
                        Exit Sub
                    End If
                    ' Configuration parts are positional. Part 0 is the header row, and parts 1
                    ' and 2 are date and summary as column/title pairs. Part 3 is the amount mode,
                    ' part 4 the sign column/title used only in mode 2, part 5 the amount
                    ' column/title, and part 6 the credit column/title used only in mode 0. Val
                    ' turns a non-numeric row or mode into 0.
                    configParts = ExcelHelper.SplitByDelimiter(SettingValues(bankName), StringTable.GetString(117564))
                    headerRow = CInt(Val(configParts(0)))
                    ' Column and title fields are cleared for each candidate, so values from a
                    ' bank that failed to match cannot carry over.
                    dateColumn = ""
                    summaryColumn = ""
                    amountColumn = ""
                    signColumn = ""
                    signTitle = ""
                    creditColumn = ""
                    creditTitle = ""
                    cellText = configParts(1)
                    dateColumn = ExcelHelper.SplitByDelimiter(cellText, StringTable.GetString(117572))(0)
                    dateTitle = ExcelHelper.SplitByDelimiter(cellText, StringTable.GetString(117572))(1)
                    cellText = configParts(2)
                    summaryColumn = ExcelHelper.SplitByDelimiter(cellText, StringTable.GetString(117572))(0)
                    summaryTitle = ExcelHelper.SplitByDelimiter(cellText, StringTable.GetString(117572))(1)
                    cellText = configParts(3)
                    amountMode = CInt(Val(cellText))
                    If amountMode = 2 Then
                        cellText = configParts(4)
                        signColumn = Split(cellText, StringTable.GetString(117572))(0)
                        signTitle = Split(cellText, StringTable.GetString(117572))(1)
                    End If
                    cellText = configParts(5)
                    amountColumn = ExcelHelper.SplitByDelimiter(cellText, StringTable.GetString(117572))(0)
                    amountTitle = ExcelHelper.SplitByDelimiter(cellText, StringTable.GetString(117572))(1)
                    If amountMode = 0 Then
                        cellText = configParts(6)
                        creditColumn = ExcelHelper.SplitByDelimiter(cellText, StringTable.GetString(117572))(0)
                        creditTitle = ExcelHelper.SplitByDelimiter(cellText, StringTable.GetString(117572))(1)
                    End If

                    ' Each configured header cell's trimmed text must equal its title. In batch
                    ' mode the first mismatch moves on to the next bank. Interactively,
                    ' BuildMessage reports the column, row, found text and expected text.
                    headerSheet = sourceSheet
                    cellText = CStr(ExcelHelper.ReadCellValue(headerSheet.Range(dateColumn & headerRow).Value, False, False))
                    If Trim(cellText) <> dateTitle Then
                        If filePath <> "" Then Continue For
                        MsgBox(BuildMessage(dateColumn, headerRow, cellText, dateTitle), MsgBoxStyle.Information, StringTable.GetString(380))
                        If Not openFullNames.Contains(workbookPath) Then sourceBook.Close(False)
                        Exit Sub
                    End If
                    cellText = CStr(ExcelHelper.ReadCellValue(headerSheet.Range(summaryColumn & headerRow).Value, False, False))
                    If Trim(cellText) <> summaryTitle Then
                        If filePath <> "" Then Continue For
                        MsgBox(BuildMessage(summaryColumn, headerRow, cellText, summaryTitle), MsgBoxStyle.Information, StringTable.GetString(380))
                        If Not openFullNames.Contains(workbookPath) Then sourceBook.Close(False)
                        Exit Sub
                    End If
                    If amountMode = 2 Then
                        cellText = CStr(ExcelHelper.ReadCellValue(headerSheet.Range(signColumn & headerRow).Value, False, False))
                        If Trim(cellText) <> signTitle Then
                            If filePath <> "" Then Continue For
                            MsgBox(BuildMessage(signColumn, headerRow, cellText, signTitle), MsgBoxStyle.Information, StringTable.GetString(380))
                            If Not openFullNames.Contains(workbookPath) Then sourceBook.Close(False)
                            Exit Sub
                        End If
                    End If
                    cellText = CStr(ExcelHelper.ReadCellValue(headerSheet.Range(amountColumn & headerRow).Value, False, False))
                    If Trim(cellText) <> amountTitle Then
                        If filePath <> "" Then Continue For
                        MsgBox(BuildMessage(amountColumn, headerRow, cellText, amountTitle), MsgBoxStyle.Information, StringTable.GetString(380))
                        If Not openFullNames.Contains(workbookPath) Then sourceBook.Close(False)
                        Exit Sub
                    End If
                    If amountMode = 0 Then
                        cellText = CStr(ExcelHelper.ReadCellValue(headerSheet.Range(creditColumn & headerRow).Value, False, False))
                        If Trim(cellText) <> creditTitle Then
                            If filePath <> "" Then Continue For
                            MsgBox(BuildMessage(creditColumn, headerRow, cellText, creditTitle), MsgBoxStyle.Information, StringTable.GetString(380))
                            If Not openFullNames.Contains(workbookPath) Then sourceBook.Close(False)
                            Exit Sub
                        End If
                    End If
                    headerMatched = True
                    Exit For
                Next

                ' No candidate matched every header, so nothing is read.
                If Not headerMatched Then
                    MsgBox(StringTable.GetString(679644) & Path.GetFileName(filePath) & StringTable.GetString(679660), MsgBoxStyle.Information, StringTable.GetString(380))
                    If Not openFullNames.Contains(workbookPath) Then sourceBook.Close(False)
                    Exit Sub
                End If

                dataSheet = sourceSheet
                lastRow = ExcelHelper.GetLastRow(sourceSheet, 0)
                ' A last row equal to the header row means there are no data rows below the
                ' header.
                If headerRow = lastRow Then
                    MsgBox(StringTable.GetString(679796), MsgBoxStyle.Information, StringTable.GetString(380))
                    If Not openFullNames.Contains(workbookPath) Then sourceBook.Close(False)
                    Exit Sub
                End If
                ' The array has one more row than there are data rows, and row 0 is left for the
                ' header. For example, header row 3 and last row 10 give rows 0 to 7, and source
                ' rows 4 to 10 fill at most indices 1 to 7.
                outputData = New Object(lastRow - headerRow, 2) {}
                outputRow = 0
                amount = 0
                debitAmount = 0
                creditAmount = 0
                summary = ""
                cellValue = Nothing
                dateText = ""
                cellDate = Date.MinValue
                SetBusyState(True)
                ' Setting TopMost briefly brings the form to the front without keeping it above
                ' other windows.
                Me.TopMost = True
                Me.Show()
                Me.TopMost = False
                ProgressBar1.Value = 0
                ProgressBar1.Maximum = lastRow - headerRow

                For rowIndex As Integer = headerRow + 1 To lastRow
                    ProgressBar1.Value += 1
                    ' DoEvents lets the UI run between rows, so a close request can set
                    ' _isClosing. The loop then releases the source and restores the application
                    ' flags before leaving.
                    Application.DoEvents()
                    If _isClosing Then
                        If Not openFullNames.Contains(workbookPath) Then sourceBook.Close(False)
                        SetBusyState(False)
                        AddinGlobals.ExcelApp.ScreenUpdating = True
                        AddinGlobals.ExcelApp.DisplayAlerts = True
                        AddinGlobals.ExcelApp.AskToUpdateLinks = True
                        Exit Sub
                    End If
                    amount = 0
                    debitAmount = 0
                    creditAmount = 0
                    summary = ""
                    dateText = ""
                    ' The amount is built by mode. Mode 0 is debit minus credit, mode 1 is one
                    ' signed column, and mode 2 is one column negated by a sign column. Any other
                    ' mode leaves every amount at zero, so no rows are kept.
                    Select Case amountMode
                        Case 0
                            cellValue = dataSheet.Range(amountColumn & rowIndex).Value
                            ' In mode 0, an amount cell of the stored type name whose trimmed text
                            ' equals the stop marker ends reading, and rows below it are ignored.
                            If TypeName(cellValue) = StringTable.GetString(10292) Then
                                If Trim(CStr(cellValue)) = StringTable.GetString(679852) Then
                                    Exit For
                                End If
                            End If
                            ' A numeric cell is converted directly. A cell of the stored type name
                            ' goes through Val, which keeps only its leading number, for example
                            ' "12abc" gives 12. Anything else counts as 0.
                            If IsNumeric(cellValue) Then
                                debitAmount = CDec(cellValue)
                            ElseIf TypeName(cellValue) = StringTable.GetString(10292) Then
                                debitAmount = CDec(Val(cellValue))
                            End If
                            cellValue = dataSheet.Range(creditColumn & rowIndex).Value
                            If IsNumeric(cellValue) Then
                                creditAmount = CDec(cellValue)
                            ElseIf TypeName(cellValue) = StringTable.GetString(10292) Then
                                creditAmount = CDec(Val(cellValue))
                            End If
                            ' For example, debit 100 and credit 0 give 100, and debit 0 and credit
                            ' 50 give -50.
                            amount = debitAmount - creditAmount
                        Case 1
                            cellValue = dataSheet.Range(amountColumn & rowIndex).Value
                            If IsNumeric(cellValue) Then
                                amount = CDec(cellValue)
                            ElseIf TypeName(cellValue) = StringTable.GetString(10292) Then
                                amount = CDec(Val(cellValue))
                            End If
                        Case 2
                            cellValue = dataSheet.Range(amountColumn & rowIndex).Value
                            If IsNumeric(cellValue) Then
                                amount = CDec(cellValue)
                            ElseIf TypeName(cellValue) = StringTable.GetString(10292) Then
                                amount = CDec(Val(cellValue))
                            End If
                            cellText = CStr(dataSheet.Range(signColumn & rowIndex).Value)
                            ' For example, an amount of 200 whose sign cell reads the stored
                            ' marker becomes -200.
                            If Trim(cellText) = StringTable.GetString(116004) Then
                                amount = amount * -1
                            End If
                    End Select

                    summary = CStr(ExcelHelper.ReadCellValue(dataSheet.Range(summaryColumn & rowIndex).Value, True, False))
                    ' Rows whose summary is one of three stored texts are forced to zero, so they
                    ' are dropped like empty rows.
                    If Trim(summary) = StringTable.GetString(679868) OrElse Trim(summary) = StringTable.GetString(679880) OrElse Trim(summary) = StringTable.GetString(679892) Then
                        amount = 0
                    End If

                    ' Only non-zero rows are written, packed without gaps from array row 1.
                    If amount <> 0 Then
                        outputRow += 1
                        summary = CStr(ExcelHelper.ReadCellValue(dataSheet.Range(summaryColumn & rowIndex).Value, True, False))
                        cellValue = dataSheet.Range(dateColumn & rowIndex).Value
                        dateText = ""
                        If cellValue IsNot Nothing Then
                            ' Text is first passed through the worksheet Clean function, which
                            ' removes non-printing characters, before the date test.
                            If TypeName(cellValue) = StringTable.GetString(10292) Then
                                cellValue = AddinGlobals.ExcelApp.WorksheetFunction.Clean(CStr(cellValue))
                            End If
                            If IsDate(cellValue) Then
                                cellDate = CDate(cellValue)
                                ' A real date is rebuilt as prefix, year, separator, month and
                                ' separator plus day, with month and day each passed through the
                                ' same format string.
                                dateText = StringTable.GetString(21076) & CStr(cellDate.Year) & StringTable.GetString(24518) & String.Format(StringTable.GetString(679904), cellDate.Month) & StringTable.GetString(24518) & String.Format(StringTable.GetString(679904), cellDate.Day)
                            Else
                                cellText = Trim(CStr(cellValue))
                                textLength = Len(cellText)
                                Select Case textLength
                                    Case 8
                                        ' Eight characters are read as YYYYMMDD and joined with
                                        ' the separator. This case does not check that they form a
                                        ' valid date.
                                        dateText = StringTable.GetString(21076) & Mid(cellText, 1, 4) & StringTable.GetString(24518) & Mid(cellText, 5, 2) & StringTable.GetString(24518) & Mid(cellText, 7, 2)
                                    Case 10
                                        ' Ten-character text keeps its form only when positions 5
                                        ' and 8 hold the separator; otherwise the date is left
                                        ' empty.
                                        If Mid(cellText, 5, 1) = StringTable.GetString(24518) AndAlso Mid(cellText, 8, 1) = StringTable.GetString(24518) Then
                                            dateText = StringTable.GetString(21076) & cellText
                                        End If
                                    Case 17
                                        ' Seventeen-character text that contains the marker keeps
                                        ' only its first eight characters, read as YYYYMMDD, and
                                        ' only if those form a valid date.
                                        If cellText.Contains(StringTable.GetString(7406)) Then
                                            If IsDate(Mid(cellText, 1, 4) & StringTable.GetString(24518) & Mid(cellText, 5, 2) & StringTable.GetString(24518) & Mid(cellText, 7, 2)) Then
                                                dateText = StringTable.GetString(21076) & Mid(cellText, 1, 4) & StringTable.GetString(24518) & Mid(cellText, 5, 2) & StringTable.GetString(24518) & Mid(cellText, 7, 2)
                                            End If
                                        End If
                                    ' Any other length is copied as trimmed text, without the
                                    ' prefix.
                                    Case Else
                                        dateText = cellText
                                End Select
                            End If
                        End If
                        outputData(outputRow, 0) = amount
                        outputData(outputRow, 1) = summary
                        outputData(outputRow, 2) = dateText
                    End If
                Next

                SetBusyState(False)
                ' The source is closed without saving only when this routine opened it.
                If Not openFullNames.Contains(workbookPath) Then
                    AddinGlobals.ExcelApp.ScreenUpdating = False
                    sourceBook.Close(False)
                    AddinGlobals.ExcelApp.ScreenUpdating = True
                End If
                ' When no row had a non-zero amount, no output workbook is created.
                If outputRow = 0 Then
                    MsgBox(StringTable.GetString(679920), MsgBoxStyle.Information, StringTable.GetString(380))
                    Exit Sub
                End If

                AddinGlobals.ExcelApp.ScreenUpdating = False
                AddinGlobals.ExcelApp.Workbooks.Add()
                targetSheet = AddinGlobals.ExcelApp.ActiveSheet
                ' The target range ends at row outputRow + 1, so only array row 0 and the filled
                ' rows are written. The unused array rows beyond that are not written.
                targetSheet.Range(StringTable.GetString(679970) & (outputRow + 1)).Value = outputData
                ' The three header cells and the sheet formatting are set through late-bound
                ' CallByName, with property names taken from the string table.
                CallByName(targetSheet.Cells(1, 1), StringTable.GetString(21678), CallType.Let, StringTable.GetString(201774))
                CallByName(targetSheet.Cells(1, 2), StringTable.GetString(21678), CallType.Let, StringTable.GetString(11460))
                CallByName(targetSheet.Cells(1, 3), StringTable.GetString(21678), CallType.Let, StringTable.GetString(115854))
                targetSheet.Rows.RowHeight = 25
                CallByName(targetSheet.Columns(1), StringTable.GetString(12460), CallType.Let, 20)
                CallByName(targetSheet.Columns(2), StringTable.GetString(12460), CallType.Let, 45)
                CallByName(targetSheet.Columns(3), StringTable.GetString(12460), CallType.Let, 15)
                CallByName(targetSheet.Columns(1), StringTable.GetString(80872), CallType.Let, StringTable.GetString(78058))
                CallByName(targetSheet.Rows(1), StringTable.GetString(37132), CallType.Let, Microsoft.Office.Core.XlConstants.xlCenter)
                CallByName(targetSheet.Columns(3), StringTable.GetString(37132), CallType.Let, Microsoft.Office.Core.XlConstants.xlCenter)
                CallByName(CallByName(targetSheet.Rows(1), StringTable.GetString(45356), CallType.Get), StringTable.GetString(45368), CallType.Let, True)
                ' The view is split and frozen below row 1, so the header stays in view.
                AddinGlobals.ExcelApp.ActiveWindow.SplitRow = 1
                AddinGlobals.ExcelApp.ActiveWindow.FreezePanes = True
                targetSheet = Nothing
                dataSheet = Nothing

                savePath = My.Computer.FileSystem.SpecialDirectories.Desktop
                ' A separator is added when the desktop path lacks one. The file name is the
                ' matched bank plus a suffix, with the extension chosen by RadioButton1, which
                ' also picks the save format below.
                If Not savePath.EndsWith(StringTable.GetString(400)) Then
                    savePath = savePath & StringTable.GetString(400)
                End If
                savePath = CStr(savePath & (bankName & StringTable.GetString(679982) & IIf(RadioButton1.Checked, StringTable.GetString(24896), StringTable.GetString(24422))))
                ' When the file already exists, the user is asked before it is deleted. A decline
                ' or a failed delete leaves the new workbook open and unsaved. The form is then
                ' shown again if the add-in is initialized, or closed otherwise.
                If File.Exists(savePath) Then
                    If MsgBox(StringTable.GetString(679992) & savePath & StringTable.GetString(680002), MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                        Try
                            File.Delete(savePath)
                        Catch ex As Exception
                            AddinGlobals.ExcelApp.ScreenUpdating = True
                            MsgBox(StringTable.GetString(621990) & bankName & StringTable.GetString(680018) & savePath & StringTable.GetString(680052), MsgBoxStyle.Information, StringTable.GetString(380))
                            If AddinGlobals.IsInitialized Then
                                Me.Show()
                                Exit Sub
                            Else
                                Me.Close()
                                Exit Sub
                            End If
                        End Try
                    Else
                        AddinGlobals.ExcelApp.ScreenUpdating = True
                        MsgBox(StringTable.GetString(621990) & bankName & StringTable.GetString(680082), MsgBoxStyle.Information, StringTable.GetString(380))
                        If AddinGlobals.IsInitialized Then
                            Me.Show()
                            Exit Sub
                        Else
                            Me.Close()
                            Exit Sub
                        End If
                    End If
                End If

                ' Turning off CheckCompatibility keeps the compatibility dialog from stopping the
                ' save in the older format.
                AddinGlobals.ExcelApp.ActiveWorkbook.CheckCompatibility = False
                AddinGlobals.ExcelApp.ActiveWorkbook.SaveAs(savePath, IIf(RadioButton1.Checked, Excel.XlFileFormat.xlExcel8, Excel.XlFileFormat.xlOpenXMLWorkbook), AccessMode:=Excel.XlSaveAsAccessMode.xlNoChange)
                ' The output workbook is closed after saving, so it is only kept on disk.
                AddinGlobals.ExcelApp.ActiveWorkbook.Close(False)
                AddinGlobals.ExcelApp.ScreenUpdating = True
                ' In interactive runs the form's state is restored. In batch runs Excel is
                ' minimized instead.
                If filePath = "" Then
                    If AddinGlobals.IsInitialized Then
                        Me.Show()
                    Else
                        Me.Close()
                    End If
                End If
                If filePath <> "" Then
                    AddinGlobals.ExcelApp.WindowState = Excel.XlWindowState.xlMinimized
                End If
                MsgBox(StringTable.GetString(680108) & Path.GetFileName(savePath) & StringTable.GetString(680124), MsgBoxStyle.Information, StringTable.GetString(680142))
                ' The confirmation leaves the form brought to the front, shown again only when the
                ' add-in is initialized.
                Me.TopMost = True
                If AddinGlobals.IsInitialized Then
                    Me.Show()
                End If
                Me.TopMost = False
            Catch ex As Exception
                ' Any error not handled above ends the run through the shared error reporter.
                AddinGlobals.ReportError()
            End Try
        End Sub
    End Class
End Namespace
