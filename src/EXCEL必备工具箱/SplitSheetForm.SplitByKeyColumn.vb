Imports System.IO
Imports ExcelExport
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class SplitSheetForm
        Inherits Form

        ''' <summary>
        ''' Splits the active sheet into one output per distinct value in the key column, either as
        ''' new sheets in this workbook or as separate saved workbooks. Title rows are written at
        ''' the top of each output and bottom rows at the end.
        ''' </summary>
        Private Sub ExportSheets(sender As Object, e As EventArgs)
            Dim wb As Excel.Workbook
            Dim sheet As Excel.Worksheet
            Dim bookName As String
            Dim useNameRule, keepKeyColumn As Boolean
            Dim lastRow, lastCol, titleLast, bottomFirst, hasBottom As Integer
            Dim fileFormat As String
            Dim appendMode, keepColumnWidths, skipTitleIfExists, copyFormats, copyPageSetup, toSheets As Boolean
            Dim keyCol As Integer
            Dim folder As String
            Dim titleValues, dataValues, bottomValues As Object(,)
            Dim columnWidths As List(Of Double)
            Dim titleRange, bottomRange, firstDataRow As Excel.Range
            Dim windowFlag As Boolean
            Dim titleHeights, bottomHeights As List(Of Double)
            Dim dataRowHeight As Double
            Dim titleCount, bottomCount, rowCount, titleRows, bottomRows As Integer
            Dim cellKey As String
            Dim cellValue As Object
            Dim groups As Dictionary(Of String, String)
            Dim newBook As Excel.Workbook
            Dim targetSheet As Excel.Worksheet
            Dim rowIndexes As String()
            Dim sourceRow As Integer
            Dim outRange As Excel.Range
            Dim fileName As String
            Dim startTime As Date
            Dim overwriteAsked As Boolean
            Dim doneCount As Integer
            Dim dialog As FolderBrowserDialog
            Dim srcSheet As Excel.Worksheet
            Dim outSheet As Excel.Worksheet
            Dim block As Object(,)
            Dim sheetName As String
            Dim suffix As Integer
            Dim titleFirst, dataFirst As Integer
            Try
                ' The sheet-name setting must be loaded before anything runs. If it is still empty
                ' after loading, the tip dialog is shown and the command stops.
                If AddinGlobals.LastSheetName = "" Then
                    LoadSheetName()
                    If AddinGlobals.LastSheetName = "" Then
                        Global.MethodCaller.Bind(Me, Global.MethodCaller.Close)
                        Call New ZCTIP().ShowDialog()
                        Exit Sub
                    End If
                End If
                If AddinGlobals.LastSheetName = "" Then Exit Sub
                If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then Exit Sub

                wb = AddinGlobals.ExcelApp.ActiveWorkbook
                sheet = AddinGlobals.ExcelApp.ActiveSheet
                bookName = TextFunctions.GetMessageText(wb.Name, TextFunctions.GetFileNameWithoutExtension)
                useNameRule = KS_CustomName.Checked
                If useNameRule Then
                    ' The custom naming rule needs a saved setting. Without one the command stops
                    ' before touching any data.
                    If AddinGlobals.ReadSetting(CStr(GetLocalizedText(86712))) = "" Then
                        MsgBox(ResourceStrings.StringTable.GetString(424990), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(11940))
                        Exit Sub
                    End If
                End If
                keepKeyColumn = KS_KeepKeyColumn.Checked
                KS_JD.Text = ResourceStrings.StringTable.GetString(618826)
                Application.DoEvents()
                ' StateFlag is the cancel request. Every cancel point restores ScreenUpdating,
                ' DisplayAlerts and AskToUpdateLinks so Excel is not left frozen or silent.
                If StateFlag Then
                    KS_JD.Text = ""
                    AddinGlobals.ExcelApp.ScreenUpdating = True
                    AddinGlobals.ExcelApp.DisplayAlerts = True
                    AddinGlobals.ExcelApp.AskToUpdateLinks = True
                    Exit Sub
                End If

                lastRow = Validation.ExcelHelper.GetLastRow(sheet, 0)
                lastCol = GetLastColumn(sheet)
                ' Fewer than three used rows cannot hold a title, data and a key, so the run is
                ' refused.
                If lastRow < 3 Then
                    KS_JD.Text = ""
                    MsgBox(GetLocalizedText(618848), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If

                ' CInt on non-numeric text throws, which ends in the Catch block and resets Excel
                ' state.
                titleFirst = CInt(KS_TitleFirst.Text)
                titleLast = CInt(KS_TitleLast.Text)
                If Not KS_HasTitle.Checked Then
                    ' Zero marks "no title", so the title block below is skipped.
                    titleFirst = 0
                    titleLast = 0
                End If
                bottomFirst = CInt(KS_BottomFirst.Text)
                ' CInt of a Boolean gives -1 for True and 0 for False, so later tests use <> 0
                ' rather than = 1.
                hasBottom = CInt(BottomButton.Checked)
                fileFormat = ""
                If KS_XLSX.Checked Then fileFormat = ResourceStrings.StringTable.GetString(28808)
                If KS_XLS.Checked Then fileFormat = ResourceStrings.StringTable.GetString(24560)
                If KS_CSV.Checked Then fileFormat = CStr(GetLocalizedText(617522))
                appendMode = KS_chkADD.Checked
                keepColumnWidths = KS_MHGS.Checked
                skipTitleIfExists = KS_SkipTitle.Checked
                copyFormats = KS_GS.Checked
                copyPageSetup = KS_PageSetup.Checked
                toSheets = KS_CheckYWD.Checked
                dataFirst = CInt(KS_nSJQSH.Text)

                ' Data must start below the last title row, or title and data would overlap.
                If dataFirst <= titleLast Then
                    KS_JD.Text = ""
                    MsgBox(ResourceStrings.StringTable.GetString(618896), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(11940))
                    KS_nSJQSH.Focus()
                    Exit Sub
                End If
                ' Requires lastRow >= dataFirst + 2, i.e. at least three rows from the data start.
                ' For example, with data starting at row 2, the sheet must reach row 4.
                If dataFirst + 1 >= lastRow Then
                    KS_JD.Text = ""
                    MsgBox(GetLocalizedText(618932), MsgBoxStyle.Information, GetLocalizedText(380))
                    KS_cCOL.Focus()
                    Exit Sub
                End If
                If hasBottom <> 0 Then
                    ' Bottom rows must begin after the data start, otherwise the data range below
                    ' would be empty or reversed.
                    If bottomFirst <= dataFirst Then
                        KS_JD.Text = ""
                        MsgBox(ResourceStrings.StringTable.GetString(618980), MsgBoxStyle.Information, GetLocalizedText(11940))
                        Exit Sub
                    End If
                End If

                keyCol = GetColumnNumber(KS_cCOL.Text)
                ' GetColumnNumber returns 0 for text it cannot read as a column.
                If keyCol = 0 Then
                    KS_JD.Text = ""
                    MsgBox(GetLocalizedText(617532), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    KS_cCOL.Focus()
                    Exit Sub
                End If
                If keyCol > lastCol Then
                    KS_JD.Text = ""
                    MsgBox(ResourceStrings.StringTable.GetString(619030), MsgBoxStyle.Information, GetLocalizedText(380))
                    KS_cCOL.Focus()
                    Exit Sub
                End If
                ' A used range within 10 rows of the sheet limit usually means stray formatting.
                ' Answering Yes cancels so the user can clean it up first.
                If lastRow >= sheet.Rows.Count - 10 Then
                    If MsgBox(ResourceStrings.StringTable.GetString(619086), MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                        Global.MethodCaller.Bind(Me, Global.MethodCaller.Close)
                        KS_JD.Text = ""
                        Exit Sub
                    End If
                End If
                If lastCol >= sheet.Columns.Count - 10 Then
                    If MsgBox(GetLocalizedText(619174), MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                        Global.MethodCaller.Bind(Me, Global.MethodCaller.Close)
                        KS_JD.Text = ""
                        Exit Sub
                    End If
                End If

                folder = ""
                If Not toSheets Then
                    Me.Hide()
                    dialog = New FolderBrowserDialog()
                    dialog.Description = CStr(GetLocalizedText(619260))
                    If AddinGlobals.ExcelApp.ActiveWorkbook.Path <> "" Then
                        dialog.SelectedPath = AddinGlobals.ExcelApp.ActiveWorkbook.Path
                    End If
                    dialog.ShowNewFolderButton = True
                    If dialog.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
                        Me.Show()
                        Exit Sub
                    End If
                    folder = dialog.SelectedPath
                    ' File names are concatenated directly onto the folder further down, so the
                    ' folder must end with the separator.
                    If Strings.Right(folder, 1) <> CStr(GetLocalizedText(400)) Then
                        folder = folder & CStr(GetLocalizedText(400))
                    End If
                    DialogRequestSetter.Bind(PropertyReader.GetResource(Defaults.MyContainer.Computer, PropertyReader.FileSystem), folder, DialogRequestSetter.CreateDirectory)
                    Me.Show()
                End If
                ' With a single column, a one-row range would be a single cell, whose Value is a
                ' scalar rather than a 2-D array. Widening to two columns keeps every Value read
                ' an array so UBound works.
                If lastCol = 1 Then lastCol = 2

                titleValues = Nothing
                dataValues = Nothing
                bottomValues = Nothing
                KS_JD.Text = ResourceStrings.StringTable.GetString(619292)
                Application.DoEvents()
                If StateFlag Then
                    KS_JD.Text = ""
                    AddinGlobals.ExcelApp.ScreenUpdating = True
                    AddinGlobals.ExcelApp.DisplayAlerts = True
                    AddinGlobals.ExcelApp.AskToUpdateLinks = True
                    Exit Sub
                End If

                columnWidths = New List(Of Double)
                titleRange = Nothing
                bottomRange = Nothing
                firstDataRow = Nothing
                windowFlag = True
                titleHeights = New List(Of Double)
                bottomHeights = New List(Of Double)
                dataRowHeight = 0
                srcSheet = sheet
                ' The window setting is read once from the source window and reapplied to each new
                ' output window.
                windowFlag = GetWindowSetting(AddinGlobals.ExcelApp.ActiveWindow)
                If keepColumnWidths Then
                    For col As Integer = 1 To lastCol
                        ' Widths are stored 0-based by column, so the write loop reads
                        ' columnWidths(col - 1).
                        columnWidths.Add(CDbl(CallByName(srcSheet.Columns(col), ResourceStrings.StringTable.GetString(12460), CallType.Get)))
                    Next
                End If
                If titleFirst > 0 Then
                    ' The range itself is kept so its formats can be pasted into each output
                    ' later. Heights are stored 0-based per row.
                    titleRange = srcSheet.Range(srcSheet.Cells(titleFirst, 1), srcSheet.Cells(titleLast, lastCol))
                    For row As Integer = 1 To titleRange.Rows.Count
                        titleHeights.Add(CDbl(CallByName(titleRange.Rows(row), CStr(GetLocalizedText(12486)), CallType.Get)))
                    Next
                    titleValues = titleRange.Value
                End If
                If hasBottom <> 0 Then
                    ' A bottom start beyond lastRow means there are no bottom rows. Data then runs
                    ' to lastRow, as in the branch below.
                    If bottomFirst <= lastRow Then
                        bottomRange = srcSheet.Range(srcSheet.Cells(bottomFirst, 1), srcSheet.Cells(lastRow, lastCol))
                        For row As Integer = 1 To bottomRange.Rows.Count
                            bottomHeights.Add(CDbl(CallByName(bottomRange.Rows(row), ResourceStrings.StringTable.GetString(12486), CallType.Get)))
                        Next
                        bottomValues = bottomRange.Value
                    End If
                End If
                If hasBottom = 0 Then
                    dataValues = srcSheet.Range(srcSheet.Cells(dataFirst, 1), srcSheet.Cells(lastRow, lastCol)).Value
                ElseIf bottomFirst > lastRow Then
                    dataValues = srcSheet.Range(srcSheet.Cells(dataFirst, 1), srcSheet.Cells(lastRow, lastCol)).Value
                Else
                    ' When bottom rows exist, data stops one row above them. For example,
                    ' bottomFirst = 50 gives data ending at row 49.
                    dataValues = srcSheet.Range(srcSheet.Cells(dataFirst, 1), srcSheet.Cells(bottomFirst - 1, lastCol)).Value
                End If
                If copyFormats Then
                    ' Only the first data row is kept as a format template. Every output data row
                    ' gets its formats and height.
                    firstDataRow = srcSheet.Range(srcSheet.Cells(dataFirst, 1), srcSheet.Cells(dataFirst, lastCol))
                    dataRowHeight = CDbl(CallByName(srcSheet.Rows(dataFirst), CStr(GetLocalizedText(12486)), CallType.Get))
                End If
                ' Only the array copies are used from here on. Page setup and the name rule still
                ' use sheet.
                srcSheet = Nothing

                titleCount = 0
                bottomCount = 0
                rowCount = 0
                ' Range.Value arrays are 1-based, so UBound of dimension 1 is the row count.
                If titleValues IsNot Nothing Then titleCount = UBound(titleValues, 1)
                If bottomValues IsNot Nothing Then bottomCount = UBound(bottomValues, 1)
                titleRows = 0
                bottomRows = 0
                If dataValues Is Nothing Then
                    KS_JD.Text = ""
                    MsgBox(ResourceStrings.StringTable.GetString(619314), MsgBoxStyle.Information, GetLocalizedText(380))
                    Exit Sub
                End If

                cellValue = Nothing
                cellKey = ""
                groups = New Dictionary(Of String, String)
                KS_JD.Text = CStr(GetLocalizedText(619358))
                Application.DoEvents()
                If StateFlag Then
                    KS_JD.Text = ""
                    AddinGlobals.ExcelApp.ScreenUpdating = True
                    AddinGlobals.ExcelApp.DisplayAlerts = True
                    AddinGlobals.ExcelApp.AskToUpdateLinks = True
                    Exit Sub
                End If
                ApplyKsVisibility(True)
                KS_ProgressBar1.Value = 0
                KS_ProgressBar1.Maximum = UBound(dataValues, 1)
                For i As Integer = 1 To UBound(dataValues, 1)
                    KS_ProgressBar1.Value += 1
                    ' Events are pumped every 50 rows, so a cancel click is only seen at those
                    ' points even though the flag is checked every row.
                    If i Mod 50 = 0 Then Application.DoEvents()
                    If StateFlag Then
                        KS_JD.Text = ""
                        AddinGlobals.ExcelApp.ScreenUpdating = True
                        AddinGlobals.ExcelApp.DisplayAlerts = True
                        AddinGlobals.ExcelApp.AskToUpdateLinks = True
                        Exit Sub
                    End If
                    ' keyCol indexes the array directly because the data range starts at column 1.
                    cellValue = dataValues(i, keyCol)
                    If cellValue IsNot Nothing Then
                        cellKey = CStr(Validation.ExcelHelper.ReadCellValue(cellValue, True, False))
                    Else
                        ' Empty key cells map to "" and so form one group of their own.
                        cellKey = ""
                    End If
                    ' Each key maps to a list of 1-based row indexes into dataValues, e.g.
                    ' "1,4,7". The list is split on commas further down, so the separator here
                    ' must be a comma. Keys use the default case-sensitive comparer, so "a" and
                    ' "A" become separate groups.
                    If groups.Keys.Contains(cellKey) Then
                        groups(cellKey) = groups(cellKey) & CStr(GetLocalizedText(12048)) & CStr(i)
                    Else
                        groups(cellKey) = CStr(i)
                    End If
                Next

                ' The confirmation shows lastRow and the number of groups; answering anything but
                ' Yes stops with nothing written.
                If MsgBox(String.Format(ResourceStrings.StringTable.GetString(619384) & KS_cCOL.Text & CStr(GetLocalizedText(619424)), lastRow, groups.Keys.Count), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, ResourceStrings.StringTable.GetString(380)) <> MsgBoxResult.Yes Then
                    KS_JD.Text = ""
                    ApplyKsVisibility(False)
                    Exit Sub
                End If

                newBook = Nothing
                targetSheet = Nothing
                rowIndexes = Nothing
                sourceRow = 0
                outRange = Nothing
                fileName = ""
                KS_ProgressBar1.Value = 0
                KS_ProgressBar1.Maximum = groups.Keys.Count
                AddinGlobals.ExcelApp.ScreenUpdating = False
                ' Alerts are off so saving over existing files does not raise Excel prompts
                ' mid-loop.
                AddinGlobals.ExcelApp.DisplayAlerts = False
                ' Each new workbook then starts with exactly one sheet, which becomes the target.
                AddinGlobals.ExcelApp.SheetsInNewWorkbook = 1
                KS_JD.Text = ResourceStrings.StringTable.GetString(619484)
                startTime = Date.Now
                overwriteAsked = False
                If AddinGlobals.IsWpsHost Then
                    AddinGlobals.ExcelApp.WindowState = Excel.XlWindowState.xlMinimized
                End If
                doneCount = 0

                For Each groupKey As String In groups.Keys
                    doneCount += 1
                    KS_JD.Text = String.Format(ResourceStrings.StringTable.GetString(619506), doneCount, Validation.ExcelHelper.FormatDuration(Date.Now.Subtract(startTime)))
                    If toSheets Then
                        ' New sheets are appended after the last sheet of the source workbook.
                        wb.Sheets.Add(After:=wb.Sheets(wb.Sheets.Count))
                        targetSheet = wb.Sheets(wb.Sheets.Count)
                    Else
                        newBook = AddinGlobals.ExcelApp.Workbooks.Add()
                        targetSheet = newBook.Sheets(1)
                    End If
                    KS_ProgressBar1.Value = doneCount
                    ' Toggling TopMost brings the progress form above Excel without pinning it
                    ' there.
                    Me.TopMost = True
                    Me.Show()
                    Me.TopMost = False
                    Application.DoEvents()
                    If StateFlag Then
                        ' On cancel the just-created workbook is closed without saving.
                        If newBook IsNot Nothing Then newBook.Close(False)
                    End If
                    If StateFlag Then
                        If AddinGlobals.IsWpsHost Then AddinGlobals.ExcelApp.WindowState = Excel.XlWindowState.xlMaximized
                        ActivateWorkbook(wb)
                        KS_JD.Text = ""
                        AddinGlobals.ExcelApp.ScreenUpdating = True
                        AddinGlobals.ExcelApp.DisplayAlerts = True
                        AddinGlobals.ExcelApp.AskToUpdateLinks = True
                        Exit Sub
                    End If

                    If Not toSheets Then
                        fileName = groupKey
                        fileName = AddinGlobals.ExcelApp.WorksheetFunction.Clean(fileName)
                        fileName = Replace(fileName, ResourceStrings.StringTable.GetString(79756), "")
                        fileName = Replace(fileName, ResourceStrings.StringTable.GetString(146028), "")
                        fileName = Replace(fileName, ResourceStrings.StringTable.GetString(400), "")
                        fileName = Replace(fileName, ResourceStrings.StringTable.GetString(12594), ResourceStrings.StringTable.GetString(188022))
                        fileName = Replace(fileName, CStr(GetLocalizedText(8970)), ResourceStrings.StringTable.GetString(56172))
                        fileName = Replace(fileName, ResourceStrings.StringTable.GetString(5794), ResourceStrings.StringTable.GetString(188028))
                        fileName = Replace(fileName, CStr(GetLocalizedText(26826)), ResourceStrings.StringTable.GetString(94946))
                        fileName = Replace(fileName, CStr(GetLocalizedText(25808)), "")
                        fileName = Replace(fileName, CStr(GetLocalizedText(26832)), ResourceStrings.StringTable.GetString(143398))
                        fileName = Replace(fileName, ResourceStrings.StringTable.GetString(26838), CStr(GetLocalizedText(143404)))
                        fileName = Replace(fileName, CStr(GetLocalizedText(26844)), ResourceStrings.StringTable.GetString(143410))
                        ' A key that cleans down to nothing gets a default name.
                        If fileName = "" Then fileName = CStr(GetLocalizedText(26536))
                        ' The name is capped at 255 characters before the folder and extension are
                        ' added.
                        fileName = Mid(fileName, 1, 255)
                        If fileFormat = ResourceStrings.StringTable.GetString(24560) Then
                            fileName = folder & fileName & CStr(GetLocalizedText(24896))
                        ElseIf fileFormat = CStr(GetLocalizedText(28808)) Then
                            fileName = folder & fileName & ResourceStrings.StringTable.GetString(24422)
                        ElseIf fileFormat = ResourceStrings.StringTable.GetString(617522) Then
                            fileName = folder & fileName & ResourceStrings.StringTable.GetString(424494)
                        End If
                        If useNameRule Then
                            ' The naming rule is applied before the existence checks, so those
                            ' checks see the name that is saved.
                            fileName = SetFileName(fileName, sheet.Name, bookName, doneCount, groupKey, "")
                        End If
                    End If

                    outSheet = targetSheet
                    SetWindowSetting(AddinGlobals.ExcelApp.ActiveWindow, windowFlag)
                    ' Counts are reset for every group because append mode may have zeroed them
                    ' for the previous file.
                    titleRows = titleCount
                    bottomRows = bottomCount
                    If appendMode Then
                        If skipTitleIfExists Then
                            ' When appending to a file that already exists, title and bottom rows
                            ' are left out so they are not repeated. The check uses the
                            ' file name built above.
                            If File.Exists(fileName) Then
                                titleRows = 0
                                bottomRows = 0
                            End If
                        End If
                    End If

                    If titleRows > 0 Then
                        ' The title goes at row 1. Values are written first, then formats are
                        ' pasted from the clipboard, then row heights are set from titleHeights
                        ' (0-based, hence row - 1).
                        outRange = outSheet.Range(outSheet.Cells(1, 1), outSheet.Cells(titleRows, lastCol))
                        outRange.Value = titleValues
                        If copyFormats Then
                            titleRange.Copy()
                            outRange.PasteSpecial(Excel.XlPasteType.xlPasteFormats, Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                            For row As Integer = 1 To outRange.Rows.Count
                                CallByName(outRange.Rows(row), CStr(GetLocalizedText(12486)), CallType.Let, titleHeights(row - 1))
                            Next
                        End If
                    End If

                    rowIndexes = groups(groupKey).Split(","c)
                    rowCount = rowIndexes.Count()
                    ' Zero-based block of rowCount × lastCol. For example, 3 rows and 5 columns
                    ' gives New Object(2, 4).
                    block = New Object(UBound(rowIndexes, 1), lastCol - 1) {}
                    For r As Integer = 0 To UBound(rowIndexes, 1)
                        sourceRow = CInt(CDbl(rowIndexes(r)))
                        For c As Integer = 0 To lastCol - 1
                            If keepKeyColumn Then
                                block(r, c) = Validation.ExcelHelper.ReadCellValue(dataValues(sourceRow, c + 1), True, False)
                            Else
                                ' When the key column is not kept, its cells stay Nothing. The
                                ' column is left empty rather than shifting later columns left.
                                If c + 1 <> keyCol Then
                                    block(r, c) = Validation.ExcelHelper.ReadCellValue(dataValues(sourceRow, c + 1), True, False)
                                End If
                            End If
                        Next
                    Next
                    ' Data follows the title directly. For example, 2 title rows and 3 data rows
                    ' fill rows 3 to 5.
                    outRange = outSheet.Range(outSheet.Cells(titleRows + 1, 1), outSheet.Cells(titleRows + rowCount, lastCol))
                    outRange.Value = block
                    If copyFormats Then
                        firstDataRow.Copy()
                        outRange.PasteSpecial(Excel.XlPasteType.xlPasteFormats, Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                        outRange.Rows.RowHeight = dataRowHeight
                    End If

                    If bottomRows > 0 Then
                        ' Bottom rows follow the data. For example, 2 title rows, 3 data rows and
                        ' 2 bottom rows put the bottom at rows 6 to 7.
                        outRange = outSheet.Range(outSheet.Cells(titleRows + rowCount + 1, 1), outSheet.Cells(titleRows + rowCount + bottomRows, lastCol))
                        outRange.Value = bottomValues
                        If copyFormats Then
                            bottomRange.Copy()
                            outRange.PasteSpecial(Excel.XlPasteType.xlPasteFormats, Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                            For row As Integer = 1 To outRange.Rows.Count
                                CallByName(outRange.Rows(row), CStr(GetLocalizedText(12486)), CallType.Let, bottomHeights(row - 1))
                            Next
                        End If
                    End If

                    If keepColumnWidths Then
                        For col As Integer = 1 To lastCol
                            CallByName(outSheet.Columns(col), CStr(GetLocalizedText(12460)), CallType.Let, columnWidths(col - 1))
                        Next
                    Else
                        ' Without saved widths, columns are fitted to the written content.
                        outSheet.Columns.AutoFit()
                    End If
                    ' Page setup is copied from the original sheet, which is still referenced
                    ' through sheet.
                    If copyPageSetup Then Sub_CopySheetPageSetup(sheet, targetSheet)
                    outSheet = Nothing

                    If toSheets Then
                        sheetName = groupKey
                        sheetName = Replace(sheetName, CStr(GetLocalizedText(8970)), "")
                        sheetName = Replace(sheetName, CStr(GetLocalizedText(56172)), "")
                        sheetName = Replace(sheetName, ResourceStrings.StringTable.GetString(400), "")
                        sheetName = Replace(sheetName, ResourceStrings.StringTable.GetString(12594), "")
                        sheetName = Replace(sheetName, ResourceStrings.StringTable.GetString(26826), "")
                        sheetName = Replace(sheetName, CStr(GetLocalizedText(5794)), "")
                        sheetName = Replace(sheetName, ResourceStrings.StringTable.GetString(43570), "")
                        sheetName = Replace(sheetName, CStr(GetLocalizedText(21486)), "")
                        sheetName = sheetName.Replace(ResourceStrings.StringTable.GetString(52428), CStr(GetLocalizedText(7862)))
                        sheetName = sheetName.Replace(CStr(GetLocalizedText(52434)), CStr(GetLocalizedText(7412)))
                        sheetName = Strings.Left(sheetName, 31)
                        If Validation.ExcelHelper.SheetExists(wb, sheetName) Then
                            suffix = 0
                            ' Excel sheet names are limited to 31 characters, so the name is cut
                            ' to 28 to leave room for a numeric suffix.
                            sheetName = Strings.Left(sheetName, 28)
                            Dim baseName As String = sheetName
                            Do While Validation.ExcelHelper.SheetExists(wb, sheetName)
                                suffix += 1
                                ' The counter is appended to the cut name on each pass, so "A"
                                ' becomes "A1", and then "A2" if "A1" is taken.
                                sheetName = baseName & CStr(suffix)
                            Loop
                        End If
                        If sheetName <> "" Then targetSheet.Name = sheetName
                    Else
                        If Not appendMode Then
                            ' The overwrite question is asked at most once per run. Yes covers
                            ' every later existing file, while No stops with the files saved so
                            ' far left in place.
                            If Not overwriteAsked Then
                                If File.Exists(fileName) Then
                                    overwriteAsked = True
                                    If MsgBox(CStr(GetLocalizedText(619564)) & fileName & CStr(GetLocalizedText(619574)), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, ResourceStrings.StringTable.GetString(380)) <> MsgBoxResult.Yes Then
                                        AddinGlobals.ExcelApp.CutCopyMode = False
                                        If AddinGlobals.IsWpsHost Then AddinGlobals.ExcelApp.WindowState = Excel.XlWindowState.xlMaximized
                                        AddinGlobals.ExcelApp.ScreenUpdating = True
                                        AddinGlobals.ExcelApp.DisplayAlerts = True
                                        KS_JD.Text = ""
                                        ApplyKsVisibility(False)
                                        Exit Sub
                                    End If
                                End If
                            End If
                        End If
                        ExportWorkbook(newBook, fileFormat, fileName, appendMode)
                    End If
                Next

                ' Clears the copy marquee left by the format pastes.
                AddinGlobals.ExcelApp.CutCopyMode = False
                If AddinGlobals.IsWpsHost Then
                    AddinGlobals.ExcelApp.WindowState = Excel.XlWindowState.xlMaximized
                    MethodCaller.Apply(Me, MethodCaller.Refresh)
                End If
                AddinGlobals.ExcelApp.ScreenUpdating = True
                AddinGlobals.ExcelApp.DisplayAlerts = True
                ApplyKsVisibility(False)
                ActivateWorkbook(wb)
                KS_JD.Text = ResourceStrings.StringTable.GetString(619662)
                MsgBox(String.Format(CStr(GetLocalizedText(619678)), doneCount, Validation.ExcelHelper.FormatDuration(Date.Now.Subtract(startTime))), MsgBoxStyle.Information, GetLocalizedText(380))
            Catch ex As Exception
                KS_JD.Text = ""
                AddinGlobals.RestoreExcelState()
            End Try
        End Sub
    End Class
End Namespace
