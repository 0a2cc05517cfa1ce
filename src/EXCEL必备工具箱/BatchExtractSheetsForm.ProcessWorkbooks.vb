Imports System.IO
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class BatchExtractSheetsForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Copies the chosen worksheets of every picked workbook into a new workbook and saves it
        ''' under the target folder, keeping the source folder layout. Workbooks that were already
        ''' open stay open, and the others are closed again. When done it reports how many books and
        ''' sheets were written.
        ''' </summary>
        Private Sub ProcessWorkbooks(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim sheetNames As List(Of String)
            Dim savePath As String, sourceRoot As String
            Dim structureProtected As Boolean
            Dim activeSheet As Excel.Worksheet
            Dim checkedItem As String
            Dim app As Excel.Application
            Dim openFullNames As List(Of String)
            Dim fileName As String
            Dim srcBook As Excel.Workbook, newBook As Excel.Workbook
            Dim bookCount As Integer
            Dim protectedNote As String
            Dim lockedNote As String
            Dim lastIndex As Integer, index As Integer
            Dim copyNames As List(Of String)
            Dim targetPath As String
            Dim sheet As Excel.Worksheet
            Dim foundCell As Excel.Range
            Dim sourceCell As Excel.Range
            Dim sheetItem As Excel.Worksheet, targetSheet As Excel.Worksheet
            Dim sheetCount As Integer
            Dim openNames As List(Of String)
            Dim copyName As String
            Dim originalSheet As Excel.Worksheet
            Dim keepFormulas As Boolean
            Dim copiedSheet As Excel.Worksheet
            Dim sourcePath As String, firstAddress As String
            Dim lockedFound As Boolean, saveOnClose As Boolean
            ' This value stays in place until the live mode is read further down, so the outer
            ' Catch restores calculation to it if a failure comes before that read.
            Dim calcMode As Integer = Excel.XlCalculation.xlCalculationAutomatic

            Try
                ' ActiveSheet is Nothing when no workbook is open, so an empty one is added before
                ' the active-sheet check runs.
                If ReadWorkbookCount(ExcelExport.AddinGlobals.ExcelApp.Workbooks) = 0 Then
                    ExcelExport.AddinGlobals.ExcelApp.Workbooks.Add()
                End If
                activeSheet = CType(ExcelExport.AddinGlobals.ExcelApp.ActiveSheet, Excel.Worksheet)
                Validation.ExcelHelper.CheckActiveSheet(activeSheet, True)
                sheetNames = New List(Of String)

                If TabControl1.SelectedIndex <> 0 Then
                    If ReadNameText(Me).Text = "" Then
                        MsgBox(ResourceStrings.StringTable.GetString(110418), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        Return
                    End If
                    ' Every trailing copy of the suffix is removed before splitting. Names are
                    ' separated by "/" and must match sheet names exactly. Empty entries simply
                    ' match nothing.
                    Do While ReadNameText(Me).Text.EndsWith(ResourceStrings.StringTable.GetString(28186))
                        NameText.Text = Strings.Left(ReadNameText(Me).Text, Len(ReadNameText(Me).Text) - Len(ResourceStrings.StringTable.GetString(28186)))
                    Loop
                    sheetNames = ReadNameText(Me).Text.Split("/"c).ToList()
                Else
                    For Each checkedItem In ReadCheckedItems(CheckedListBox1)
                        sheetNames.Add(checkedItem)
                    Next
                    If sheetNames.Count = 0 Then
                        MsgBox(GetResourceText(110328), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        Return
                    End If
                End If

                savePath = SaveMLtext.Text
                If Trim(savePath) = "" Then
                    MsgBox(GetResourceText(110530), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    SaveMLtext.Focus()
                    Return
                End If
                If Not Directory.Exists(savePath) Then
                    MsgBox(GetResourceText(110576), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    ReadSavePathLabel(Me).Focus()
                    Return
                End If

                Validation.ExcelHelper.PickWorkbookFiles(ReadFoldRadio(Me).Checked, Czml.Checked, True, "", ResourceStrings.StringTable.GetString(110626), DirectCast(GetResourceText(110666), String))
                If TypeName(ExcelExport.AddinGlobals.SelectionCache) = ResourceStrings.StringTable.GetString(39952) Then
                    If ExcelExport.AddinGlobals.SelectionCache = False Then
                        Me.Activate()
                        Return
                    End If
                End If
                ' The picker leaves its result in SelectionCache, and an empty result ends the run
                ' with a message.
                If ExcelExport.AddinGlobals.SelectionCache Is Nothing OrElse CallByName(ExcelExport.AddinGlobals.SelectionCache, DirectCast(GetResourceText(39970), String), CallType.Get) = 0 Then
                    MsgBox(GetResourceText(39986), MsgBoxStyle.Information, GetResourceText(380))
                    Me.Activate()
                    Return
                End If

                sourceRoot = ExcelExport.AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(17186))
                structureProtected = False
                lockedFound = False
                app = ExcelExport.AddinGlobals.ExcelApp
                openFullNames = Validation.ExcelHelper.GetOpenWorkbookNames(True)
                openNames = Validation.ExcelHelper.GetOpenWorkbookNames(False)
                sourcePath = ""
                fileName = ""
                srcBook = Nothing
                newBook = Nothing
                saveOnClose = False
                keepFormulas = IncludeHeaderCheck.Checked
                bookCount = 0
                sheetCount = 0
                calcMode = ReadCalculationMode(ExcelExport.AddinGlobals.ExcelApp)
                app.ScreenUpdating = False
                app.AskToUpdateLinks = False
                SetControlsEnabled(True)
                ReadProgressBar1(Me).Value = 0
                ' The cache is read from index 1 to UBound, so element 0 is never processed. The
                ' bar steps once per file, so with files in slots 1..5 the maximum is 5 and the
                ' bar is full after the last file.
                ProgressBar1.Maximum = UBound(CType(ExcelExport.AddinGlobals.SelectionCache, Array))
                lastIndex = UBound(CType(ExcelExport.AddinGlobals.SelectionCache, Array))

                For index = 1 To lastIndex
                    sourcePath = CStr(ExcelExport.AddinGlobals.SelectionCache(index))
                    ProgressBar1.Value += 1
                    Application.DoEvents()
                    ' A close request arriving during DoEvents stops the run, but the application
                    ' settings are put back first.
                    If _isClosing Then
                        app.ScreenUpdating = True
                        app.DisplayAlerts = True
                        app.AskToUpdateLinks = True
                        app.Calculation = CType(calcMode, Excel.XlCalculation)
                        Return
                    End If

                    fileName = Path.GetFileName(sourcePath)
                    ' A workbook already open under the same full path is reused and is not closed
                    ' afterwards.
                    If openFullNames.Contains(sourcePath) Then
                        srcBook = app.Workbooks(fileName)
                    Else
                        ' Excel cannot open two workbooks with the same file name, so a same-named
                        ' book open from another folder makes this file be skipped with a message.
                        If openNames.Contains(Path.GetFileName(sourcePath)) Then
                            MsgBox(GetResourceText(28108) & IIf(ExcelExport.AddinGlobals.IsWpsHost, ResourceStrings.StringTable.GetString(28132), GetResourceText(28142)) & ResourceStrings.StringTable.GetString(28156) & ResourceStrings.StringTable.GetString(28186) & ResourceStrings.StringTable.GetString(28186) & ResourceStrings.StringTable.GetString(110708) & Path.GetFileName(sourcePath) & ResourceStrings.StringTable.GetString(110730) & sourcePath & ResourceStrings.StringTable.GetString(110740), MsgBoxStyle.Critical, GetResourceText(380))
                            Continue For
                        End If
                        Try
                            srcBook = app.Workbooks.Open(sourcePath, False)
                        Catch ex As Exception
                            ' Whatever the error, the file is skipped. Handles are released only
                            ' when the message does not contain the resource text.
                            If Not ex.Message.Contains(ResourceStrings.StringTable.GetString(13168)) Then
                                ReleaseExcelHandles()
                            End If
                            Continue For
                        End Try
                    End If

                    ' Toggling TopMost brings the form back in front of the workbook that was just
                    ' opened.
                    Me.TopMost = True
                    Me.Activate()
                    Me.TopMost = False

                    copyNames = New List(Of String)
                    For Each sheet In srcBook.Worksheets
                        If sheetNames.Contains(sheet.Name) Then
                            ' When this box is unticked, hidden sheets are unhidden in the source
                            ' so they can be copied. If the workbook structure is protected, the
                            ' sheet is left out and the closing report says so. The unhide is
                            ' never saved, because saveOnClose stays False, but it remains in
                            ' books that were open before the run.
                            If Not ThirdCheckBox.Checked Then
                                If sheet.Visible = Excel.XlSheetVisibility.xlSheetVisible Then
                                    copyNames.Add(sheet.Name)
                                ElseIf srcBook.ProtectStructure Then
                                    structureProtected = True
                                Else
                                    sheet.Visible = Excel.XlSheetVisibility.xlSheetVisible
                                    copyNames.Add(sheet.Name)
                                End If
                            Else
                                If ReadSheetVisibility(sheet) = Excel.XlSheetVisibility.xlSheetVisible Then
                                    copyNames.Add(sheet.Name)
                                End If
                            End If
                        End If
                    Next

                    ' Calculation stays manual while copying and pasting. It is restored after
                    ' each file is saved.
                    app.Calculation = Excel.XlCalculation.xlCalculationManual

                    If copyNames.Count > 0 Then
                        Try
                            ' The matching sheets are grouped and copied in one step, which
                            ' creates a new workbook.
                            CallByName(srcBook.Worksheets(copyNames.ToArray()), DirectCast(GetResourceText(13336), String), CallType.Method)
                            app.ActiveWindow.SelectedSheets.Copy()
                        Catch ex As Exception
                            If Err.Number <> 1004 Then
                                ReleaseExcelHandles()
                                If Not openFullNames.Contains(srcBook.FullName) Then srcBook.Close(False)
                                Continue For
                            Else
                                ' On error 1004 the sheets are copied one at a time. The first
                                ' copy creates the new workbook, and each later sheet is placed
                                ' after that book's last sheet.
                                CallByName(srcBook.Worksheets(copyNames(0)), ResourceStrings.StringTable.GetString(13336), CallType.Method)
                                newBook = Nothing
                                For Each copyName In copyNames
                                    If newBook Is Nothing Then
                                        CallByName(srcBook.Sheets(copyName), DirectCast(GetResourceText(13302), String), CallType.Method)
                                        newBook = app.ActiveWorkbook
                                    Else
                                        CallByName(srcBook.Sheets(copyName), ResourceStrings.StringTable.GetString(13302), CallType.Method, Type.Missing, newBook.Worksheets(ReadSheetsCount(newBook.Worksheets)))
                                    End If
                                Next
                            End If
                        End Try

                        ' The workbook created by the copy becomes the active one, so it is the
                        ' book that gets saved.
                        newBook = app.ActiveWorkbook
                        bookCount += 1
                        sheetCount += ReadListCount(copyNames)

                        If Not keepFormulas Then
                            If ReadSheetsCount(ExcelExport.AddinGlobals.ExcelApp.ActiveWindow.SelectedSheets) > 1 Then
                                CallByName(newBook.Worksheets(1), ResourceStrings.StringTable.GetString(13336), CallType.Method)
                            End If
                            For Each sheetItem In newBook.Worksheets
                                targetSheet = sheetItem
                                ' Re-protecting and then unprotecting without a password clears
                                ' protection that has no password. A sheet still protected after
                                ' this keeps its formulas and sets the locked note.
                                If targetSheet.ProtectContents Then
                                    targetSheet.Protect(DrawingObjects:=True, Contents:=True, AllowFiltering:=True)
                                    targetSheet.Unprotect()
                                End If
                                If targetSheet.ProtectContents Then
                                    lockedFound = True
                                Else
                                    ' Clearing the filter first makes filtered-out rows get
                                    ' converted to values as well.
                                    If ReadFilterMode(sheetItem) Then
                                        sheetItem.ShowAllData()
                                    End If
                                    targetSheet.Cells.Copy()
                                    targetSheet.Cells.PasteSpecial(Excel.XlPasteType.xlPasteValues, Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                                    ActivateSheet(targetSheet)
                                    ' Selecting the first cell drops the whole-sheet selection
                                    ' left by the paste.
                                    CallByName(targetSheet.Cells(1), ResourceStrings.StringTable.GetString(13336), CallType.Method)
                                End If
                                targetSheet = Nothing
                                ExcelExport.AddinGlobals.ExcelApp.CutCopyMode = False
                            Next
                        End If

                        foundCell = Nothing
                        firstAddress = ""
                        ' Cells whose value equals one of the three marker texts take the value
                        ' found at the same address in the source sheet. The copies keep their
                        ' sheet names, so the lookup by name finds the source sheet.
                        For Each copiedSheet In newBook.Worksheets
                            originalSheet = CType(srcBook.Sheets(copiedSheet.Name), Excel.Worksheet)
                            If keepFormulas Then
                                ' With formulas kept, the values loop above did not run, so the
                                ' unprotect attempt is made here instead.
                                If copiedSheet.ProtectContents Then
                                    copiedSheet.Protect(DrawingObjects:=True, Contents:=True, AllowFiltering:=True)
                                    copiedSheet.Unprotect()
                                End If
                            End If
                            If Not copiedSheet.ProtectContents Then
                                foundCell = copiedSheet.Cells.Find(GetResourceText(55492), , Excel.XlFindLookIn.xlValues, Excel.XlLookAt.xlWhole, , Excel.XlSearchDirection.xlNext)
                                If foundCell IsNot Nothing Then
                                    firstAddress = ""
                                    ' This loop needs both exits. Nothing comes back once every
                                    ' match has been overwritten, and the first address comes back
                                    ' when Find wraps around to the first cell whose source value
                                    ' still equals the marker.
                                    Do
                                        sourceCell = originalSheet.Range(foundCell.Address)
                                        foundCell.Value = sourceCell.Value
                                        If firstAddress = "" AndAlso StrComp(CStr(foundCell.Value), CStr(GetResourceText(55492)), CompareMethod.Text) = 0 Then firstAddress = foundCell.Address
                                        foundCell = copiedSheet.Cells.FindNext(foundCell)
                                    Loop While foundCell IsNot Nothing AndAlso foundCell.Address <> firstAddress
                                End If

                                foundCell = copiedSheet.Cells.Find(GetResourceText(55460), , Excel.XlFindLookIn.xlValues, Excel.XlLookAt.xlWhole, , Excel.XlSearchDirection.xlNext)
                                If foundCell IsNot Nothing Then
                                    firstAddress = ""
                                    Do
                                        sourceCell = originalSheet.Range(foundCell.Address)
                                        foundCell.Value = sourceCell.Value
                                        If firstAddress = "" AndAlso StrComp(CStr(foundCell.Value), CStr(GetResourceText(55460)), CompareMethod.Text) = 0 Then firstAddress = foundCell.Address
                                        foundCell = copiedSheet.Cells.FindNext(foundCell)
                                    Loop While foundCell IsNot Nothing AndAlso foundCell.Address <> firstAddress
                                End If

                                foundCell = copiedSheet.Cells.Find(ResourceStrings.StringTable.GetString(55478), , Excel.XlFindLookIn.xlValues, Excel.XlLookAt.xlWhole, , Excel.XlSearchDirection.xlNext)
                                If foundCell IsNot Nothing Then
                                    firstAddress = ""
                                    Do
                                        sourceCell = originalSheet.Range(foundCell.Address)
                                        foundCell.Value = sourceCell.Value
                                        If firstAddress = "" AndAlso StrComp(CStr(foundCell.Value), ResourceStrings.StringTable.GetString(55478), CompareMethod.Text) = 0 Then firstAddress = foundCell.Address
                                        foundCell = copiedSheet.Cells.FindNext(foundCell)
                                    Loop While foundCell IsNot Nothing AndAlso foundCell.Address <> firstAddress
                                End If
                            End If
                        Next
                    End If

                    saveOnClose = False
                    If copyNames.Count > 0 Then
                    ' The source root is replaced with the save folder, for example C:\In\a\b.xls
                    ' with root C:\In and save folder D:\Out becomes D:\Out\a\b.xls. Replace is
                    ' case-sensitive and replaces every occurrence, and a path without the root is
                    ' left unchanged.
                    targetPath = sourcePath.Replace(sourceRoot, savePath)
                    If Not Directory.Exists(ExcelExport.AddinGlobals.GetParentPath(targetPath)) Then
                        Directory.CreateDirectory(LookupSettingValue(targetPath))
                    End If
                    ' The book is saved under a name carrying an extra marker. Once it is closed,
                    ' the marker is removed by renaming. RenameFile throws if a file with the
                    ' final name already exists.
                    targetPath = ExcelExport.AddinGlobals.GetParentPath(targetPath) & Path.GetFileNameWithoutExtension(targetPath) & DirectCast(GetResourceText(110790), String)
                    targetPath = targetPath & ResourceStrings.StringTable.GetString(24896) & IIf(FormatXLSX.Checked, ResourceStrings.StringTable.GetString(110806), "")
                    ' With alerts off, SaveAs overwrites an existing file without asking.
                    ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = False
                    If ReadFormatXLSX(Me).Checked Then
                        newBook.SaveAs(targetPath, Excel.XlFileFormat.xlOpenXMLWorkbook)
                    Else
                        newBook.SaveAs(targetPath, Excel.XlFileFormat.xlExcel8)
                    End If
                    ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
                    newBook.Close(False)
                    FileIO.FileSystem.RenameFile(targetPath, Path.GetFileName(targetPath).Replace(DirectCast(GetResourceText(110790), String), ""))
                    End If
                    ExcelExport.AddinGlobals.ExcelApp.Calculation = CType(calcMode, Excel.XlCalculation)
                    If Not openFullNames.Contains(srcBook.FullName) Then
                        srcBook.Close(saveOnClose)
                    End If
                Next

                app.ScreenUpdating = True
                app.AskToUpdateLinks = True
                app.DisplayAlerts = True
                app.EnableEvents = True
                app.Calculation = CType(calcMode, Excel.XlCalculation)
                SetControlsEnabled(False)
                ' The cache is cleared so that the next run has to pick files again.
                ExcelExport.AddinGlobals.SelectionCache = Nothing
                Me.Refresh()
                ' Each note is added to the report only if its condition was met during the run.
                protectedNote = CStr(IIf(structureProtected, GetResourceText(110812), ""))
                lockedNote = CStr(IIf(lockedFound, ResourceStrings.StringTable.GetString(110884), ""))
                MsgBox(DirectCast(GetResourceText(110958), String) & bookCount & ResourceStrings.StringTable.GetString(110966) & sheetCount & ResourceStrings.StringTable.GetString(110984) & protectedNote & lockedNote, MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                app = Nothing
                Return
            Catch ex As Exception
                ExcelExport.AddinGlobals.ExcelApp.Calculation = CType(calcMode, Excel.XlCalculation)
                ExcelExport.AddinGlobals.ExcelApp.AskToUpdateLinks = True
                ReleaseExcelHandles()
            End Try
        End Sub
    End Class
End Namespace
