' Batch-prints, previews or exports to PDF worksheets from every Excel workbook listed in the
' form's grid, driven by whichever button raised the event. Each grid row supplies a folder and
' file name. A workbook that was not already open is opened read-only, and that open state is
' snapshotted once before the loop. Sheets are then chosen in one of four modes: all sheets, a
' sheet position, a name match, or a page list. Hidden sheets can be made visible for output and
' put back afterwards. Excel's ScreenUpdating, DisplayAlerts and AskToUpdateLinks are switched off
' for the run and switched back on at every exit after that point.
Imports System.IO
Imports Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class PLDY
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Handles the preview, print and PDF buttons; the mode comes from the clicked control, not
        ''' from a parameter. Guard checks run before the grid is disabled, so those early exits
        ''' need no clean-up. After DG.Enabled is set to False, each exit path re-enables it and,
        ''' once Excel settings have changed, restores them. hasPrinted is set True by the
        ''' whole-book paths and is passed to PrintOrExportSheet; it picks the final success or
        ''' nothing-printed message.
        ''' </summary>
        Private Sub ExportSheets(sender As Object, e As EventArgs)
            Dim roundCount As Integer
            Dim copies As Integer
            Dim isPreview As Boolean
            Dim isPrint As Boolean
            Dim isExportPdf As Boolean
            Dim book As Workbook
            Dim sheetIndex As Integer
            Dim sheetKeyword As String
            Dim isMatched As Boolean
            Dim fileName As String
            Dim folderPath As String
            Dim isExcelFile As Boolean
            Dim useAllSheets As Boolean
            Dim useSheetIndex As Boolean
            Dim useSheetName As Boolean
            Dim usePageList As Boolean
            Dim useFuzzyMatch As Boolean
            Dim includeHidden As Boolean
            Dim openBookNames As List(Of String)
            Dim roundNo As Integer
            Dim rowIndex As Integer
            Dim hiddenStates As Dictionary(Of String, Integer)
            Dim sheet As Worksheet
            Dim hiddenName As String
            Dim bwSheet As Worksheet
            Dim sheetNo As Integer
            Dim restoreName As String
            Dim visibleCount As Integer
            Dim position As Integer
            Dim targetSheet As Worksheet
            Dim outputPath As String
            Dim indexSheet As Worksheet
            Dim oldVisibility As Integer
            Dim indexOutputPath As String
            Dim matchedNames As List(Of String)
            Dim matchedHidden As Dictionary(Of String, Integer)
            Dim sheetPos As Integer
            Dim candidate As Worksheet
            Dim pageItems As String()
            Dim pageSheets As Dictionary(Of Integer, Integer)
            Dim skipHidden As Boolean
            Dim pageNo As Integer
            Dim sheetPos2 As Integer
            Dim pageKey As Integer
            Dim pageSheet As Worksheet
            Dim listedSheet As Worksheet
            Dim matchedName As String
            Dim matchedOutput As String
            Dim unhideKey As String
            Dim restoreKey As String
            Dim lowerName As String
            Dim hasPrinted As Boolean
            Dim activeSheet As Worksheet
            Dim folderDialog As FolderBrowserDialog
            Dim outputFolder As String

            Try
                ' With no remembered sheet name, the context is refreshed once; if it is still
                ' empty, the form closes and the ZCTIP dialog is shown instead of running.
                If ExcelExport.AddinGlobals.LastSheetName = "" Then
                    ExcelExport.AddinGlobals.RefreshContext()
                    If ExcelExport.AddinGlobals.LastSheetName = "" Then
                        Me.Close()
                        Call New ZCTIP().ShowDialog()
                        Exit Sub
                    End If
                End If
                If ExcelExport.AddinGlobals.LastSheetName = "" Then
                    Exit Sub
                End If

                ' Runs for every mode, PDF export included, so a machine with no installed printer
                ' cannot use any of the three buttons.
                If GetInstalledPrinters().Count = 0 Then
                    MsgBox(ResourceStrings.StringTable.GetString(215398), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If

                ' NumericUpDown2 means either repetitions or copies. With value 3 this gives 3
                ' rounds of 1 copy each (the whole grid is walked three times), or, with the
                ' option checked, 1 round of 3 copies. Preview below forces 1 and 1 regardless.
                roundCount = CInt(NumericUpDown2.Value)
                copies = 1
                If GetFsrOption2(Me).Checked Then
                    roundCount = 1
                    copies = CInt(NumericUpDown2.Value)
                End If

                ' The mode is read by late-binding a property, named by a resource string, of the
                ' sender and comparing it with three resource strings; each flag is tested on its
                ' own.
                isPreview = CBool(IIf(CallByName(sender, GetLocalizedString(242166), CallType.Get) = GetLocalizedString(266080), True, False))
                If isPreview Then
                    roundCount = 1
                    copies = 1
                End If
                isPrint = CBool(IIf(CallByName(sender, GetLocalizedString(242166), CallType.Get) = ResourceStrings.StringTable.GetString(265782), True, False))
                isExportPdf = CBool(IIf(CallByName(sender, ResourceStrings.StringTable.GetString(242166), CallType.Get) = GetLocalizedString(265908), True, False))

                ' Stops before anything changes if the grid lists no files.
                If GetDataGrid(Me).Rows.Count = 0 Then
                    MsgBox(ResourceStrings.StringTable.GetString(266810), MsgBoxStyle.Information, GetLocalizedString(380))
                    Exit Sub
                End If

                hasPrinted = False
                book = Nothing
                sheetIndex = CInt(NumericUpDown1.Value)
                sheetKeyword = Text2.Text
                isMatched = False
                fileName = ""
                folderPath = ""
                DG.Enabled = False
                isExcelFile = False
                lowerName = ""
                useAllSheets = Option1.Checked
                useSheetIndex = Option2.Checked
                useSheetName = Option3.Checked
                usePageList = Option4.Checked

                ' Name mode needs a keyword. Because DG was already disabled above, this exit
                ' re-enables it itself.
                If useSheetName Then
                    If sheetKeyword = "" Then
                        MsgBox(GetLocalizedString(266854), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        Text2.Focus()
                        DG.Enabled = True
                        Exit Sub
                    End If
                End If

                useFuzzyMatch = GetMhControl(Me).Checked
                includeHidden = chkDYYC.Checked

                ' Makes sure a workbook exists so that ActiveSheet below returns a sheet.
                If GetWorkbookCount(ExcelExport.AddinGlobals.ExcelApp.Workbooks) = 0 Then
                    ExcelExport.AddinGlobals.ExcelApp.Workbooks.Add()
                End If
                activeSheet = ExcelExport.AddinGlobals.ExcelApp.ActiveSheet
                ' When the active sheet's used range address equals a stored address, a stored
                ' value is written into a stored range of that sheet.
                If activeSheet.UsedRange.Address = ResourceStrings.StringTable.GetString(49302) Then
                    activeSheet.Range(ResourceStrings.StringTable.GetString(17648)).Value = ResourceStrings.StringTable.GetString(7406)
                End If

                outputFolder = ""
                ' PDF output needs a folder first; cancelling the dialog or choosing nothing
                ' leaves outputFolder empty and ends the run with the grid re-enabled. Excel
                ' settings have not been touched yet at that point.
                If isExportPdf Then
                    folderDialog = New FolderBrowserDialog()
                    folderDialog.Description = ResourceStrings.StringTable.GetString(187902)
                    folderDialog.ShowNewFolderButton = True
                    Me.Refresh()
                    If folderDialog.ShowDialog() = DialogResult.OK Then
                        outputFolder = folderDialog.SelectedPath
                    End If
                    If outputFolder = "" Then
                        Me.Activate()
                        DG.Enabled = True
                        Exit Sub
                    End If
                    Me.Activate()
                    ' Appends the stored one-character suffix when the path does not already end
                    ' with it. Output file paths are later built by plain concatenation onto
                    ' outputFolder.
                    If Strings.Right(outputFolder, 1) <> GetLocalizedString(400) Then
                        outputFolder = outputFolder & GetLocalizedString(400)
                    End If
                End If

                ' Preview keeps screen updating and alerts on so the preview window can be seen
                ' and used.
                If Not isPreview Then
                    ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = False
                End If
                If Not isPreview Then
                    ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = False
                End If
                ExcelExport.AddinGlobals.ExcelApp.AskToUpdateLinks = False
                ' Snapshot of workbooks open before the run. Books opened inside the loop are not
                ' added to it, so they are the only ones the loop closes again. A book the user
                ' already had open is reused and left open.
                openBookNames = Validation.ExcelHelper.GetOpenWorkbookNames(True)
                ' Under the WPS host the application window is minimized during the run and
                ' maximized again at the end.
                If ExcelExport.AddinGlobals.IsWpsHost Then
                    ExcelExport.AddinGlobals.ExcelApp.WindowState = XlWindowState.xlMinimized
                End If

                For roundNo = 1 To roundCount
                    ' Each round walks every grid row in order, so with several rounds the whole
                    ' list is output again in the same order.
                    For rowIndex = 0 To DG.Rows.Count - 1
                        isExcelFile = False
                        book = Nothing
                        ' Selecting the row, activating the form and pumping messages lets the
                        ' grid show which file is being handled while Excel is busy.
                        GetDataGrid(Me).Rows(rowIndex).Selected = True
                        Me.Activate()
                        System.Windows.Forms.Application.DoEvents()
                        ' Column 0 holds the folder and column 1 holds the file name. An empty
                        ' folder is left as is, so the path is just the file name.
                        folderPath = CStr(DG.Item(0, rowIndex).Value)
                        If folderPath <> "" Then
                            If Strings.Right(folderPath, 1) <> ResourceStrings.StringTable.GetString(400) Then
                                folderPath = folderPath & ResourceStrings.StringTable.GetString(400)
                            End If
                        End If
                        fileName = CStr(GetDataGrid(Me).Item(1, rowIndex).Value)
                        lowerName = LCase(fileName)
                        ' Rows whose lowercased name starts with a stored two-character prefix are
                        ' skipped.
                        If Strings.Left(lowerName, 2) = GetLocalizedString(16850) Then Continue For

                        ' The file counts as a workbook when its lowercased name ends with a
                        ' stored suffix. Under WPS, one extra three-character suffix is also
                        ' accepted. The "Left(Right(name,5),4)" form accepts a name whose stored
                        ' four-character suffix is followed by one more character.
                        If ExcelExport.AddinGlobals.IsWpsHost Then
                            If Strings.Right(lowerName, 3) = ResourceStrings.StringTable.GetString(41806) Or Strings.Right(lowerName, 4) = GetLocalizedString(41816) Or Strings.Left(Strings.Right(lowerName, 5), 4) = GetLocalizedString(41816) Then
                                isExcelFile = True
                            End If
                        Else
                            If Strings.Right(lowerName, 4) = ResourceStrings.StringTable.GetString(41816) Or Strings.Left(Strings.Right(lowerName, 5), 4) = ResourceStrings.StringTable.GetString(41816) Then
                                isExcelFile = True
                            End If
                        End If
                        If Not isExcelFile Then Continue For

                        ' The lookup key is folder plus file name, the same key used at every
                        ' close decision below. The book is then fetched by its bare file name.
                        If openBookNames.Contains(folderPath & fileName) Then
                            book = ExcelExport.AddinGlobals.ExcelApp.Workbooks(fileName)
                        Else
                            If isPreview Then
                                ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = False
                            End If
                            ' Opens with UpdateLinks False and ReadOnly True. In preview, alerts
                            ' are suppressed only around this call, because preview otherwise runs
                            ' with them on.
                            book = ExcelExport.AddinGlobals.ExcelApp.Workbooks.Open(folderPath & fileName, False, True)
                            ' Outside WPS, briefly making the form topmost pulls it back in front
                            ' after Excel opens the file.
                            If Not ExcelExport.AddinGlobals.IsWpsHost Then
                                Me.TopMost = True
                                Me.Activate()
                                Me.TopMost = False
                            End If
                            If isPreview Then
                                ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
                            End If
                            If book Is Nothing Then
                                MsgBox(folderPath & fileName & ResourceStrings.StringTable.GetString(266898), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                                Continue For
                            End If
                        End If

                        ' All-sheets mode. hiddenStates records each non-visible sheet's original
                        ' visibility value, hidden or very hidden, so the exact state can be put
                        ' back afterwards.
                        If useAllSheets Then
                            hiddenStates = New Dictionary(Of String, Integer)
                            If includeHidden Then
                                For Each sheet In book.Worksheets
                                    If GetSheetVisibility(sheet) <> XlSheetVisibility.xlSheetVisible Then
                                        hiddenStates(sheet.Name) = GetSheetVisibility(sheet)
                                    End If
                                Next
                                If hiddenStates.Count > 0 Then
                                    ' Hidden sheets cannot be unhidden while workbook structure is
                                    ' protected. The row is skipped, and the book is closed only
                                    ' if this run opened it.
                                    If book.ProtectStructure Then
                                        MsgBox(book.FullName & GetLocalizedString(266912), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                                        If Not openBookNames.Contains(folderPath & fileName) Then
                                            book.Close(False)
                                        End If
                                        Continue For
                                    End If
                                    For Each hiddenName In hiddenStates.Keys
                                        ' Sets the visibility property, named by a resource
                                        ' string, through late binding, because the target is
                                        ' fetched from the untyped Worksheets collection.
                                        CallByName(book.Worksheets(hiddenName), ResourceStrings.StringTable.GetString(133964), CallType.Let, XlSheetVisibility.xlSheetVisible)
                                    Next
                                End If
                            End If
                            ' Black-and-white printing is applied to sheets that are visible now,
                            ' which includes any sheets just unhidden above.
                            If GetDsdyControl(Me).Checked Then
                                For Each bwSheet In book.Worksheets
                                    If GetSheetVisibility(bwSheet) = XlSheetVisibility.xlSheetVisible Then
                                        Validation.ExcelHelper.SetBlackAndWhitePrint(bwSheet, True)
                                    End If
                                Next
                            End If
                            If isPreview Or isPrint Then
                                ' Under WPS each sheet is sent separately through
                                ' PrintOrExportSheet with no output path. Other hosts print the
                                ' book in one PrintOutEx call (From, To, Copies, Preview,
                                ' ActivePrinter), either all pages or the StartPage to EndPage
                                ' range, on the printer named in cPrint.
                                If ExcelExport.AddinGlobals.IsWpsHost Then
                                    For sheetNo = 1 To book.Worksheets.Count
                                        PrintOrExportSheet(book.Worksheets(sheetNo), hasPrinted, isPreview, copies, "")
                                    Next
                                Else
                                    If GetPrintAllPage(Me).Checked Then
                                        book.PrintOutEx(, , copies, isPreview, cPrint.Text)
                                    Else
                                        book.PrintOutEx(StartPage.Value, EndPage.Value, copies, isPreview, cPrint.Text)
                                    End If
                                    hasPrinted = True
                                End If
                            End If
                            ' The whole book goes to one PDF named after the workbook without its
                            ' extension plus a stored suffix. The optional page range is passed as
                            ' ExportAsFixedFormat's From and To.
                            If isExportPdf Then
                                If PrintAllPage.Checked Then
                                    book.ExportAsFixedFormat(XlFixedFormatType.xlTypePDF, outputFolder & Path.GetFileNameWithoutExtension(book.Name) & ResourceStrings.StringTable.GetString(25184))
                                Else
                                    book.ExportAsFixedFormat(XlFixedFormatType.xlTypePDF, outputFolder & Path.GetFileNameWithoutExtension(book.Name) & ResourceStrings.StringTable.GetString(25184), , , , StartPage.Value, EndPage.Value)
                                End If
                                hasPrinted = True
                            End If
                            ' Each recorded sheet's original visibility is written back. This is
                            ' skipped if structure protection is now on.
                            If includeHidden Then
                                If GetEntryCount(hiddenStates) > 0 Then
                                    If Not book.ProtectStructure Then
                                        For Each restoreName In hiddenStates.Keys
                                            CallByName(book.Worksheets(restoreName), ResourceStrings.StringTable.GetString(133964), CallType.Let, hiddenStates(restoreName))
                                        Next
                                    End If
                                End If
                            End If
                        End If

                        ' Position mode. The range check counts every worksheet, hidden ones
                        ' included.
                        If useSheetIndex Then
                            If sheetIndex >= 1 And sheetIndex <= GetSheetCount(book.Worksheets) Then
                                ' With this option, sheetIndex counts only visible sheets. For
                                ' sheets visible, hidden, visible and sheetIndex 2, the counter
                                ' reaches 2 at position 3, and that sheet is used. If fewer
                                ' visible sheets exist than sheetIndex, nothing is output for this
                                ' book.
                                If GetHideSheetCheck1(Me).Checked Then
                                    visibleCount = 0
                                    For position = 1 To book.Worksheets.Count
                                        targetSheet = book.Worksheets(position)
                                        If targetSheet.Visible = XlSheetVisibility.xlSheetVisible Then
                                            visibleCount = visibleCount + 1
                                        End If
                                        If visibleCount = sheetIndex Then
                                            outputPath = ""
                                            If isExportPdf Then
                                                outputPath = outputFolder & Path.GetFileNameWithoutExtension(book.Name) & ResourceStrings.StringTable.GetString(26536) & Validation.ExcelHelper.ToSafeFileName(targetSheet.Name, "") & ResourceStrings.StringTable.GetString(25184)
                                            End If
                                            PrintOrExportSheet(targetSheet, hasPrinted, isPreview, copies, outputPath)
                                            Exit For
                                        End If
                                    Next
                                Else
                                    ' Without the option, sheetIndex is the raw position, so it
                                    ' may point at a hidden sheet.
                                    indexSheet = book.Worksheets(sheetIndex)
                                    oldVisibility = GetSheetVisibility(indexSheet)
                                    If includeHidden Then
                                        ' -1 is the value of xlSheetVisible, so this branch
                                        ' handles a hidden or very hidden target. Under protection
                                        ' the row is skipped, the same as in all-sheets mode.
                                        If oldVisibility <> -1 Then
                                            If book.ProtectStructure Then
                                                MsgBox(book.FullName & GetLocalizedString(266960) & indexSheet.Name & GetLocalizedString(12984), MsgBoxStyle.Information, GetLocalizedString(380))
                                                If Not openBookNames.Contains(folderPath & fileName) Then
                                                    book.Close(False)
                                                End If
                                                Continue For
                                            End If
                                            indexSheet.Visible = XlSheetVisibility.xlSheetVisible
                                        End If
                                    End If
                                    ' Per-sheet PDFs are named workbook name, stored separator,
                                    ' sheet name made file-safe by ToSafeFileName, then the stored
                                    ' suffix. Two sheets whose safe names match would produce the
                                    ' same path.
                                    indexOutputPath = ""
                                    If isExportPdf Then
                                        indexOutputPath = outputFolder & Path.GetFileNameWithoutExtension(book.Name) & GetLocalizedString(26536) & Validation.ExcelHelper.ToSafeFileName(indexSheet.Name, "") & GetLocalizedString(25184)
                                    End If
                                    PrintOrExportSheet(indexSheet, hasPrinted, isPreview, copies, indexOutputPath)
                                    ' Puts back the sheet's original visibility after output
                                    ' unless the structure is now protected.
                                    If includeHidden Then
                                        If oldVisibility <> -1 Then
                                            If Not IsStructureProtected(book) Then
                                                indexSheet.Visible = oldVisibility
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If

                        ' Name and page modes first collect sheet names into matchedNames, plus
                        ' original visibility for hidden matches, and then unhide, output and
                        ' restore them as one batch.
                        If useSheetName Or usePageList Then
                            matchedNames = New List(Of String)
                            matchedHidden = New Dictionary(Of String, Integer)
                            If useSheetName Then
                                For sheetPos = 1 To book.Worksheets.Count
                                    isMatched = False
                                    candidate = book.Worksheets(sheetPos)
                                    ' Fuzzy matching is a case-sensitive substring test, so
                                    ' keyword "Sum" matches "Summary" but not "summary". Exact
                                    ' mode needs the whole name to be equal.
                                    If useFuzzyMatch Then
                                        If InStr(candidate.Name, sheetKeyword, CompareMethod.Binary) > 0 Then
                                            isMatched = True
                                        End If
                                    Else
                                        If candidate.Name = sheetKeyword Then
                                            isMatched = True
                                        End If
                                    End If
                                    If isMatched Then
                                        matchedNames.Add(candidate.Name)
                                        If includeHidden Then
                                            If candidate.Visible <> XlSheetVisibility.xlSheetVisible Then
                                                matchedHidden(candidate.Name) = GetSheetVisibility(candidate)
                                            End If
                                        End If
                                        ' In exact mode the scan stops at the first equal name. In
                                        ' fuzzy mode every sheet containing the keyword is
                                        ' collected in sheet order.
                                        If Not useFuzzyMatch Then Exit For
                                    End If
                                Next
                            End If

                            If usePageList Then
                                ' An empty page list aborts the entire run, not just this row: the
                                ' book is closed if this run opened it, Excel settings are
                                ' restored, and focus moves to TextBox1.
                                If Trim(TextBox1.Text) = "" Then
                                    If Not openBookNames.Contains(folderPath & fileName) Then
                                        book.Close(False)
                                    End If
                                    If ExcelExport.AddinGlobals.IsWpsHost Then
                                        ExcelExport.AddinGlobals.ExcelApp.WindowState = XlWindowState.xlMaximized
                                    End If
                                    ExcelExport.AddinGlobals.ExcelApp.AskToUpdateLinks = True
                                    ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                                    ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
                                    DG.Enabled = True
                                    MsgBox(GetLocalizedString(267008), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                                    TextBox1.Focus()
                                    Exit Sub
                                End If
                                ' The list text is passed through NormalizePageList and split on
                                ' commas. Each piece is then matched as text against the page
                                ' numbers.
                                pageItems = NormalizePageList(TextBox1.Text).Split(New Char() {","c})
                                pageSheets = New Dictionary(Of Integer, Integer)
                                ' pageSheets maps page number to worksheet position. With sheets A
                                ' visible, B hidden, C visible and hidden sheets skipped, the map
                                ' is {1→1, 2→3}, so page "2" means C. Without skipping, the map is
                                ' {1→1, 2→2, 3→3} and "2" means B.
                                skipHidden = GetHideSheetCheck2(Me).Checked
                                pageNo = 0
                                For sheetPos2 = 1 To book.Worksheets.Count
                                    pageSheet = book.Worksheets(sheetPos2)
                                    If Not skipHidden OrElse GetSheetVisibility(pageSheet) = XlSheetVisibility.xlSheetVisible Then
                                        pageNo = pageNo + 1
                                        pageSheets(pageNo) = sheetPos2
                                    End If
                                Next
                                ' Pages are walked in ascending order, so output follows sheet
                                ' order, not list order. A list "3,1,3" outputs pages 1 and 3 once
                                ' each. Numbers above the page count are ignored.
                                For pageKey = 1 To pageSheets.Keys.Count
                                    If pageItems.Contains(CStr(pageKey)) Then
                                        listedSheet = book.Worksheets(pageSheets(pageKey))
                                        matchedNames.Add(listedSheet.Name)
                                        If includeHidden Then
                                            If GetSheetVisibility(listedSheet) <> XlSheetVisibility.xlSheetVisible Then
                                                matchedHidden(listedSheet.Name) = GetSheetVisibility(listedSheet)
                                            End If
                                        End If
                                    End If
                                Next
                            End If

                            If matchedNames.Count > 0 Then
                                If includeHidden Then
                                    If GetEntryCount(matchedHidden) > 0 Then
                                        ' Unlike the other modes, protection here only produces a
                                        ' message. The book is not skipped, so the matched sheets
                                        ' are still sent to output while they stay hidden.
                                        If book.ProtectStructure Then
                                            MsgBox(book.FullName & ResourceStrings.StringTable.GetString(266912), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                                        Else
                                            For Each unhideKey In matchedHidden.Keys
                                                CallByName(book.Worksheets(unhideKey), ResourceStrings.StringTable.GetString(133964), CallType.Let, XlSheetVisibility.xlSheetVisible)
                                            Next
                                        End If
                                    End If
                                End If
                                ' Sheets are fetched by name at output time, which is why names
                                ' rather than sheet objects were collected.
                                For Each matchedName In matchedNames
                                    matchedOutput = ""
                                    If isExportPdf Then
                                        matchedOutput = outputFolder & Path.GetFileNameWithoutExtension(book.Name) & ResourceStrings.StringTable.GetString(26536) & Validation.ExcelHelper.ToSafeFileName(matchedName, "") & ResourceStrings.StringTable.GetString(25184)
                                    End If
                                    PrintOrExportSheet(book.Worksheets(matchedName), hasPrinted, isPreview, copies, matchedOutput)
                                Next
                                ' Original visibility is written back only when the structure is
                                ' not protected, mirroring the unhide step.
                                If includeHidden Then
                                    If matchedHidden.Count > 0 Then
                                        If Not IsStructureProtected(book) Then
                                            For Each restoreKey In matchedHidden.Keys
                                                CallByName(book.Worksheets(restoreKey), ResourceStrings.StringTable.GetString(133964), CallType.Let, matchedHidden(restoreKey))
                                            Next
                                        End If
                                    End If
                                End If
                            End If
                        End If

                        ' Closes without saving only books this run opened; books that were open
                        ' beforehand stay open.
                        If Not openBookNames.Contains(folderPath & fileName) Then
                            book.Close(False)
                        End If
                    Next
                Next

                ' Normal completion restores the window state under WPS and the three Excel
                ' settings, then re-enables the grid.
                If ExcelExport.AddinGlobals.IsWpsHost Then
                    ExcelExport.AddinGlobals.ExcelApp.WindowState = XlWindowState.xlMaximized
                End If
                ExcelExport.AddinGlobals.ExcelApp.AskToUpdateLinks = True
                ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
                DG.Enabled = True
                ' hasPrinted picks between a success message and a nothing-was-output message for
                ' print and PDF runs. Preview shows no closing message.
                If isPrint Then
                    MsgBox(IIf(hasPrinted, ResourceStrings.StringTable.GetString(267050), GetLocalizedString(215556)), MsgBoxStyle.Information, GetLocalizedString(380))
                End If
                If isExportPdf Then
                    MsgBox(IIf(hasPrinted, ResourceStrings.StringTable.GetString(267076), ResourceStrings.StringTable.GetString(267110)), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                End If
                Me.Activate()
            Catch ex As Exception
                ' On any error, Excel state and the grid are restored so the form and Excel stay
                ' usable, the error is shown, and a book that this run opened for the current row
                ' is closed without saving.
                ExcelExport.AddinGlobals.ReportError()
                ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                DG.Enabled = True
                ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
                ExcelExport.AddinGlobals.ExcelApp.AskToUpdateLinks = True
                ' The close decision uses the folder and file name of the row that was being
                ' processed when the error occurred.
                If book IsNot Nothing AndAlso Not openBookNames.Contains(folderPath & fileName) Then
                    book.Close(False)
                End If
            End Try
        End Sub

    End Class
End Namespace
