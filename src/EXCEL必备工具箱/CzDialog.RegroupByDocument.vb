Imports System.IO
Imports Microsoft.Office.Interop
Imports ExcelExport
Imports Validation

Namespace EXCEL必备工具箱
    Partial Public Class CzDialog
        Inherits Form

        ''' <summary>
        ''' Builds one new workbook per chosen sheet name, holding that sheet from every selected
        ''' file that has it, and saves each workbook under the chosen name in a folder beside the
        ''' first selected file.
        ''' </summary>
        Private Sub 按文档重组()
            Dim filePath As String
            Dim sheetName As String
            Dim sheetNames As List(Of String)
            Dim picker As ItemPickerForm
            Dim files As String()
            Dim names As String()
            Dim outputFolder As String = ""
            Dim app As Excel.Application
            Dim sourceBook As Excel.Workbook
            Dim sourceSheet As Excel.Worksheet
            Dim targetSheet As Excel.Worksheet
            Dim newBook As Excel.Workbook
            Dim firstSheet As Excel.Worksheet
            Dim activeSheet As Excel.Worksheet
            Dim sheetCount As Integer
            Dim openBookNames As List(Of String)
            Dim openBookPaths As List(Of String)
            Dim fileList As List(Of String)
            Dim bookTitle As String
            Dim pasteValues As Boolean
            Dim clearFormats As Boolean
            Dim copyToNewSheet As Boolean
            Dim oldCalculation As Integer
            Dim bookIndex As Integer
            Dim lastRow As Integer
            Dim lastColumn As Integer

            Try
                ' An active sheet name is required. If it is still empty after a refresh, the form
                ' closes and the tip dialog is shown instead.
                If AddinGlobals.LastSheetName = "" Then
                    RefreshActiveSheetName()
                    If AddinGlobals.LastSheetName = "" Then
                        Me.Close()
                        Call New ZCTIP().ShowDialog()
                        Return
                    End If
                End If

                ExcelHelper.SelectFiles(rbFromFolder.Checked, False, False, "", ResourceStrings.StringTable.GetString(143302), ResourceStrings.StringTable.GetString(24354))

                ' When the selection cache holds this type and equals False, nothing was selected,
                ' so the method returns silently.
                If TypeName(AddinGlobals.SelectionCache) = ResourceStrings.StringTable.GetString(39952) Then
                    If AddinGlobals.SelectionCache = False Then
                        Me.Activate()
                        Return
                    End If
                End If

                If AddinGlobals.SelectionCache Is Nothing OrElse CallByName(AddinGlobals.SelectionCache, ResourceStrings.StringTable.GetString(39970), CallType.Get) = 0 Then
                    MsgBox(ResourceStrings.StringTable.GetString(39986), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Me.Activate()
                    Return
                End If

                files = CType(AddinGlobals.SelectionCache, String())
                ' The output folder is derived from the first file only, even when files come from
                ' several folders.
                outputFolder = Path.GetDirectoryName(files(0))
                ' The suffix depends on whether the folder already ends with the same string that
                ' is later put between folder and file name at save time.
                If Strings.Right(outputFolder, 1) = ResourceStrings.StringTable.GetString(400) Then
                    outputFolder = outputFolder & ResourceStrings.StringTable.GetString(143336)
                Else
                    outputFolder = outputFolder & ResourceStrings.StringTable.GetString(143348)
                End If
                If Not My.Computer.FileSystem.DirectoryExists(outputFolder) Then
                    My.Computer.FileSystem.CreateDirectory(outputFolder)
                End If

                filePath = ""
                fileList = New List(Of String)
                ' Paths that no longer exist are dropped. If none remain, the method returns with
                ' no message.
                For Each filePath In files
                    If File.Exists(filePath) Then
                        fileList.Add(filePath)
                    End If
                Next

                If fileList.Count = 0 Then
                    Return
                End If

                sheetNames = New List(Of String)
                AddinGlobals.ExcelApp.ScreenUpdating = False
                AddinGlobals.ExcelApp.WindowState = Excel.XlWindowState.xlMinimized

                ' Builds the union of sheet names in first-seen order. List.Contains is
                ' case-sensitive, so names differing only in case are listed separately.
                For Each filePath In fileList
                    names = ExcelHelper.GetSheetNames(filePath)
                    If names IsNot Nothing Then
                        For Each foundName As String In names
                            If Not sheetNames.Contains(foundName) Then
                                sheetNames.Add(foundName)
                            End If
                        Next
                    End If
                Next

                AddinGlobals.ExcelApp.ScreenUpdating = False

                If sheetNames.Count = 0 Then
                    MsgBox(ResourceStrings.StringTable.GetString(143362), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Me.Activate()
                    Return
                End If

                picker = New ItemPickerForm
                picker.Tag = Me.Tag
                picker.CheckedListBox1.Items.AddRange(sheetNames.ToArray())
                picker.ShowDialog()
                If picker.IsExit Then
                    Me.Activate()
                    Return
                End If

                If picker.CheckedListBox1.CheckedItems.Count = 0 Then
                    Me.Activate()
                    Return
                End If

                ' From here on the list holds only the checked names, in list order.
                sheetNames.Clear()
                For index As Integer = 0 To picker.CheckedListBox1.CheckedItems.Count - 1
                    sheetNames.Add(CStr(picker.CheckedListBox1.CheckedItems(index)))
                Next
                picker.Dispose()

                app = AddinGlobals.ExcelApp
                app.ScreenUpdating = False
                app.AskToUpdateLinks = False
                app.DisplayAlerts = False
                sourceBook = Nothing
                sourceSheet = Nothing
                targetSheet = Nothing
                newBook = Nothing
                sheetCount = 1
                firstSheet = Nothing
                SetControlsEnabled(True)

                ' The first list is matched against full paths and the second against bare file
                ' names.
                openBookPaths = ExcelHelper.GetOpenWorkbookNames(True)
                openBookNames = ExcelHelper.GetOpenWorkbookNames(False)

                ' When cNoFormat is checked, exactly one of clearFormats and copyToNewSheet is
                ' set. pasteValues applies only when cNoFormat is unchecked.
                pasteValues = cToValues.Checked AndAlso Not cNoFormat.Checked
                clearFormats = Not cClearFormula.Checked AndAlso cNoFormat.Checked
                copyToNewSheet = cClearFormula.Checked AndAlso cNoFormat.Checked

                ' One step per file per name. For example, 3 files and 4 names give 12 steps, and
                ' name 2 starts at step 3.
                ProgressBar1.Maximum = fileList.Count * sheetNames.Count
                ProgressBar1.Value = 0

                ' Calculation mode is switched to manual, and later restored, only when
                ' cClearFormula is checked.
                oldCalculation = CInt(AddinGlobals.ExcelApp.Calculation)
                If cClearFormula.Checked Then
                    AddinGlobals.ExcelApp.Calculation = Excel.XlCalculation.xlCalculationManual
                End If

                bookIndex = 0
                For Each sheetName In sheetNames
                    bookIndex += 1
                    If ProgressBar1.Value < (bookIndex - 1) * fileList.Count Then
                        ProgressBar1.Value = (bookIndex - 1) * fileList.Count
                    End If

                    newBook = app.Workbooks.Add()
                    ' Records how many default sheets the new book has, so only those are
                    ' considered for deletion afterwards.
                    sheetCount = newBook.Sheets.Count
                    firstSheet = CType(newBook.ActiveSheet, Excel.Worksheet)
                    If firstSheet.UsedRange.Address = ResourceStrings.StringTable.GetString(49302) Then
                        firstSheet.Range(ResourceStrings.StringTable.GetString(17648)).Value = ResourceStrings.StringTable.GetString(7406)
                        firstSheet.Range(ResourceStrings.StringTable.GetString(17648)).Value = ""
                    End If

                    For Each bookPath As String In fileList
                        ProgressBar1.Value = ProgressBar1.Value + 1
                        Me.Activate()
                        ' DoEvents lets a close request reach the form. _isClosing is checked
                        ' right after it.
                        Application.DoEvents()
                        If _isClosing Then
                            newBook.Close(False)
                            If cClearFormula.Checked Then AddinGlobals.ExcelApp.Calculation = CType(oldCalculation, Excel.XlCalculation)
                            AddinGlobals.ExcelApp.ScreenUpdating = True
                            AddinGlobals.ExcelApp.DisplayAlerts = True
                            AddinGlobals.ExcelApp.AskToUpdateLinks = True
                            Return
                        End If

                        ' Sheet names are read again for every file and name pair. Files lacking
                        ' the current name are skipped.
                        names = ExcelHelper.GetSheetNames(bookPath)
                        If names Is Nothing Then
                            Continue For
                        End If
                        If Not names.Contains(sheetName) Then
                            Continue For
                        End If

                        ' An already open workbook with the same full path is reused. A different
                        ' open file with the same file name is reported and skipped, because Excel
                        ' cannot open two workbooks of the same name.
                        If openBookPaths.Contains(bookPath) Then
                            sourceBook = app.Workbooks(Path.GetFileName(bookPath))
                        Else
                            If openBookNames.Contains(Path.GetFileName(bookPath)) Then
                                MsgBox(ResourceStrings.StringTable.GetString(28108) & IIf(AddinGlobals.IsWpsHost, ResourceStrings.StringTable.GetString(28132), ResourceStrings.StringTable.GetString(28142)) & ResourceStrings.StringTable.GetString(28156) & ResourceStrings.StringTable.GetString(28186) & ResourceStrings.StringTable.GetString(28186) & ResourceStrings.StringTable.GetString(28194) & Path.GetFileName(bookPath) & ResourceStrings.StringTable.GetString(28218) & bookPath & ResourceStrings.StringTable.GetString(28232), MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(380))
                                Continue For
                            End If
                            activeSheet = CType(AddinGlobals.ExcelApp.ActiveSheet, Excel.Worksheet)
                            ExcelHelper.HoldActiveSheet(activeSheet, True)
                            sourceBook = AddinGlobals.ExcelApp.Workbooks.Open(bookPath, False)
                        End If

                        ' Toggling TopMost brings the form back in front after Excel opens a
                        ' workbook.
                        Me.TopMost = True
                        Me.Activate()
                        Me.TopMost = False

                        sourceSheet = GetWorksheet(sourceBook, sheetName)
                        If sourceSheet IsNot Nothing Then
                            If sourceSheet.Visible = Excel.XlSheetVisibility.xlSheetVeryHidden Then
                                sourceSheet.Visible = Excel.XlSheetVisibility.xlSheetHidden
                            End If
                            If cWDdisplay.Checked Then
                                ' Sheet visibility and names cannot be changed while workbook
                                ' structure is protected, so both steps are skipped then.
                                If Not sourceBook.ProtectStructure Then
                                    If sourceSheet.Visible <> Excel.XlSheetVisibility.xlSheetVisible Then
                                        sourceSheet.Visible = Excel.XlSheetVisibility.xlSheetVisible
                                    End If
                                End If
                            End If

                            bookTitle = AddinGlobals.GetBaseName(bookPath)
                            bookTitle = bookTitle.Replace(ResourceStrings.StringTable.GetString(43570), ResourceStrings.StringTable.GetString(13208))
                            bookTitle = bookTitle.Replace(ResourceStrings.StringTable.GetString(21486), ResourceStrings.StringTable.GetString(12984))
                            If Not sourceBook.ProtectStructure Then
                                ' The source sheet is renamed from the file title first, so the
                                ' copied sheet carries that name into the new book.
                                sourceSheet.Name = ExcelHelper.ReadSheetValues(bookTitle, sourceBook, "")
                            End If

                            If sourceSheet.Visible <> Excel.XlSheetVisibility.xlSheetVeryHidden Then
                                If copyToNewSheet Then
                                    targetSheet = CType(newBook.Sheets.Add(After:=newBook.Sheets(newBook.Sheets.Count)), Excel.Worksheet)
                                    ' A rejected name, such as a duplicate or invalid one, is
                                    ' ignored and the sheet keeps Excel's default name.
                                    Try
                                        targetSheet.Name = sourceSheet.Name
                                    Catch ex As Exception
                                    End Try
                                    lastRow = ExcelHelper.GetLastRow(sourceSheet, 0)
                                    lastColumn = ExcelHelper.GetLastColumn(sourceSheet)
                                    ' Copies values only, from A1 to the last used row and column.
                                    ' Formulas and formats are not carried over.
                                    targetSheet.Range(targetSheet.Cells(1, 1), targetSheet.Cells(lastRow, lastColumn)).Value = sourceSheet.Range(sourceSheet.Cells(1, 1), sourceSheet.Cells(lastRow, lastColumn)).Value
                                    ExcelHelper.ReplaceCellValues(targetSheet)
                                Else
                                    sourceSheet.Copy(After:=newBook.Sheets(newBook.Sheets.Count))
                                    targetSheet = CType(newBook.Sheets(newBook.Sheets.Count), Excel.Worksheet)
                                    ' Edits on a protected sheet would fail, so clearing formats
                                    ' and pasting values are skipped there.
                                    If Not targetSheet.ProtectContents Then
                                        If clearFormats Then
                                            targetSheet.Cells.ClearFormats()
                                        End If
                                        If pasteValues Then
                                            ' Pasting the sheet's values onto itself replaces
                                            ' formulas with their results. CutCopyMode False then
                                            ' clears the copy marquee.
                                            targetSheet.Cells.Copy()
                                            targetSheet.Cells.PasteSpecial(Excel.XlPasteType.xlPasteValues, Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                                            AddinGlobals.ExcelApp.CutCopyMode = False
                                        End If
                                    End If
                                End If
                            End If
                        End If

                        ' Closed without saving, so the visibility and name changes never reach
                        ' the source file.
                        If Not openBookPaths.Contains(bookPath) Then sourceBook.Close(False)
                        sourceBook = Nothing
                    Next

                    If newBook.Sheets.Count > sheetCount Then
                        ' Walks backwards so deleting a sheet does not shift the indexes still to
                        ' be checked. A default sheet is deleted only if its used range is still
                        ' the single cell written and cleared above. Because added sheets exist,
                        ' the book never loses its last sheet.
                        For sheetIndex As Integer = sheetCount To 1 Step -1
                            Try
                                If CallByName(CallByName(newBook.Sheets(sheetIndex), ResourceStrings.StringTable.GetString(49280), CallType.Get), ResourceStrings.StringTable.GetString(44612), CallType.Get, False, False) = ResourceStrings.StringTable.GetString(17648) Then
                                    CallByName(newBook.Sheets(sheetIndex), ResourceStrings.StringTable.GetString(38084), CallType.Method)
                                End If
                            Catch ex As Exception
                            End Try
                        Next
                    End If

                    If cToValues.Checked Then
                        Try
                            ' The Try surrounds the whole loop, so the first failed deletion stops
                            ' the removal of the remaining names.
                            For Each definedName As Excel.Name In newBook.Names
                                definedName.Delete()
                            Next
                        Catch ex As Exception
                        End Try
                    End If

                    ' These replacements change the sheet name before it is used as a file name.
                    If sheetName.Contains(ResourceStrings.StringTable.GetString(25808)) Then
                        sheetName = sheetName.Replace(ResourceStrings.StringTable.GetString(25808), ResourceStrings.StringTable.GetString(143390))
                    End If
                    If sheetName.Contains(ResourceStrings.StringTable.GetString(26832)) Then
                        sheetName = sheetName.Replace(ResourceStrings.StringTable.GetString(26832), ResourceStrings.StringTable.GetString(143398))
                    End If
                    If sheetName.Contains(ResourceStrings.StringTable.GetString(26838)) Then
                        sheetName = sheetName.Replace(ResourceStrings.StringTable.GetString(26838), ResourceStrings.StringTable.GetString(143404))
                    End If
                    If sheetName.Contains(ResourceStrings.StringTable.GetString(26844)) Then
                        sheetName = sheetName.Replace(ResourceStrings.StringTable.GetString(26844), ResourceStrings.StringTable.GetString(143410))
                    End If

                    ' If neither format button is checked, the book is closed unsaved. With alerts
                    ' off, an existing file of the same name is overwritten without a prompt.
                    If RadioButton5.Checked Then
                        newBook.SaveAs(outputFolder & ResourceStrings.StringTable.GetString(400) & sheetName & ResourceStrings.StringTable.GetString(24422))
                    End If
                    If RadioButton6.Checked Then
                        newBook.SaveAs(outputFolder & ResourceStrings.StringTable.GetString(400) & sheetName & ResourceStrings.StringTable.GetString(24896), 56)
                    End If
                    newBook.Close(False)
                    newBook = Nothing
                Next

                If cClearFormula.Checked Then
                    AddinGlobals.ExcelApp.Calculation = CType(oldCalculation, Excel.XlCalculation)
                End If

                app.ScreenUpdating = True
                app.AskToUpdateLinks = True
                app.DisplayAlerts = True
                SetControlsEnabled(False)
                app = Nothing

                If Not AddinGlobals.IsInitialized Then
                    Me.Close()
                End If
                MsgBox(ResourceStrings.StringTable.GetString(143416), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                Process.Start(outputFolder)
            Catch ex As Exception
                ' Any error ends the whole run. Workbooks opened by the run are closed, the
                ' Excel state is restored and the error is shown.
                Try
                    If newBook IsNot Nothing Then
                        newBook.Close(False)
                    End If
                    If sourceBook IsNot Nothing AndAlso Not openBookPaths.Contains(sourceBook.FullName) Then
                        sourceBook.Close(False)
                    End If
                Catch closeEx As Exception
                End Try
                AddinGlobals.RestoreExcelState()
                AddinGlobals.ExcelApp.AskToUpdateLinks = True
                SetControlsEnabled(False)
                MsgBox(ex.Message, MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(380))
            End Try
        End Sub

    End Class
End Namespace
