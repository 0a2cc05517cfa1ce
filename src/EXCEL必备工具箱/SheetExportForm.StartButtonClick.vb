' Splits the active workbook's worksheets into new workbooks, one per condition group typed into
' the form. Each run checks the inputs and output folder, then parses the condition text into
' de-duplicated lists of existing sheet names. It asks the user to confirm, then copies each group
' into a new workbook. When asked, it replaces formulas with values, writes back source values for
' three search values, saves the result as numbered files and closes it. Host settings are
' switched off during the loop and restored on completion, on cancellation through
' _closingRequested, and partly in the outer Catch.
Imports System.IO
Imports Microsoft.Office.Interop
Imports Microsoft.VisualBasic.CompilerServices
Imports ExcelExport

Namespace EXCEL必备工具箱
    Partial Public Class SheetExportForm
        Inherits Form

        Private Sub StartButton_Click(sender As Object, e As EventArgs)
            Dim conditionText As String
            Dim currentworkbook, newworkbook As Excel.Workbook
            Dim workbookpath As String
            Dim keepFormulas, ignoreHidden As Boolean
            Dim spliterValueExistlist As List(Of List(Of String))
            Dim OriCalculation As Integer
            Dim hiddenSheetSkipped, protectedSheetFound As Boolean
            Dim count As Integer
            Dim allSheetNames As String()
            Dim conditions As String()
            Dim selectedSheets As Excel.Sheets
            Dim currentsheet As Excel.Worksheet
            Dim sourceSheet As Excel.Worksheet
            Dim foundCell, sourceCell As Excel.Range
            Dim firstAddress As String
            Dim fileBaseName As String
            Dim hiddenNote, protectedNote As String
            Try
                ' An empty LastSheetName gets one attempt at filling it through RunHelperAction;
                ' if it is still empty the form closes, the ZCTIP dialog is shown and nothing is
                ' exported.
                If AddinGlobals.LastSheetName = "" Then
                    RunHelperAction()
                    If AddinGlobals.LastSheetName = "" Then
                        Me.Close()
                        Call New ZCTIP().ShowDialog()
                        Exit Sub
                    End If
                End If
                If AddinGlobals.LastSheetName = "" Then
                    Exit Sub
                End If

                If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                    MsgBox(ResourceStrings.StringTable.GetString(424190), MsgBoxStyle.Information, GetOwnerAt(380))
                    Exit Sub
                End If

                conditionText = DB_textInput.Text
                If conditionText = "" Then
                    MsgBox(ResourceStrings.StringTable.GetString(427270), MsgBoxStyle.Information, GetOwnerAt(380))
                    Exit Sub
                End If

                currentworkbook = AddinGlobals.ExcelApp.ActiveWorkbook
                newworkbook = Nothing
                workbookpath = ""
                ' The output folder is the DB_ML text when that names an existing directory.
                ' Otherwise it falls back to the active workbook's folder and writes that back
                ' into DB_ML. An unsaved workbook has an empty Path, which Directory.Exists
                ' rejects, so that case ends with a message.
                If DB_ML.Text <> "" Then
                    If Directory.Exists(DB_ML.Text) Then
                        workbookpath = DB_ML.Text
                    Else
                        MsgBox(ResourceStrings.StringTable.GetString(424272), MsgBoxStyle.Information, GetOwnerAt(380))
                        Exit Sub
                    End If
                Else
                    If Directory.Exists(currentworkbook.Path) Then
                        workbookpath = currentworkbook.Path
                        DB_ML.Text = currentworkbook.Path
                    Else
                        MsgBox(ResourceStrings.StringTable.GetString(424226), MsgBoxStyle.Information, GetOwnerAt(380))
                        Exit Sub
                    End If
                End If

                ' ApplyStringPair receives the chosen folder before the trailing suffix is
                ' appended.
                ApplyStringPair(GetOwnerAt(424620), workbookpath)
                If Strings.Right(workbookpath, 1) <> ResourceStrings.StringTable.GetString(400) Then
                    workbookpath = workbookpath & ResourceStrings.StringTable.GetString(400)
                End If

                keepFormulas = DB_BLGS.Checked
                ignoreHidden = DB_HLYC.Checked
                ' Normalises one spelling of the range marker to the GetOwnerAt(8970) value, so
                ' the Contains check in the parser only has to look for one form.
                conditionText = conditionText.Replace(ResourceStrings.StringTable.GetString(56172), CStr(GetOwnerAt(8970)))

                allSheetNames = GetWorksheetNames().ToArray()
                If allSheetNames.Count() = 0 Then
                    MsgBox(ResourceStrings.StringTable.GetString(427302), MsgBoxStyle.Information, GetOwnerAt(380))
                    Exit Sub
                End If

                spliterValueExistlist = New List(Of List(Of String))
                ' Groups are separated by the GetOwnerAt(28186) delimiter and items within a group
                ' by "/". With sheets A and B, the group "A/B/A/X" yields [A, B]: the duplicate A
                ' is dropped, first-seen order is kept, and the unknown X is ignored without a
                ' message.
                conditions = Split(conditionText, CStr(GetOwnerAt(28186)))
                For I As Integer = 0 To conditions.Length - 1
                    Dim single_condition As String = conditions(I)
                    If single_condition <> "" Then
                        Dim single_condition_spliterValueExistlist As New List(Of String)
                        Dim condition_items As String() = single_condition.Split("/"c)
                        For j As Integer = 0 To condition_items.Length - 1
                            Dim item As String = condition_items(j)
                            If Not String.IsNullOrEmpty(item) Then
                                ' A range item must split on ":" into exactly two non-empty parts,
                                ' and GetItemsBetween expands it against allSheetNames. An item
                                ' with one side empty, or with three parts, adds nothing.
                                If item.Contains(CStr(GetOwnerAt(8970))) Then
                                    Dim range_parts As String() = item.Split(New Char() {":"c}, StringSplitOptions.RemoveEmptyEntries)
                                    If range_parts.Length = 2 Then
                                        Dim startName As String = range_parts(0)
                                        Dim endName As String = range_parts(1)
                                        Dim rangeNames As List(Of String) = GetItemsBetween(startName, endName, allSheetNames)
                                        For Each rangeName As String In rangeNames
                                            If Not single_condition_spliterValueExistlist.Contains(rangeName) Then
                                                single_condition_spliterValueExistlist.Add(rangeName)
                                            End If
                                        Next
                                    End If
                                ElseIf allSheetNames.Contains(item) Then
                                    If Not single_condition_spliterValueExistlist.Contains(item) Then
                                        single_condition_spliterValueExistlist.Add(item)
                                    End If
                                End If
                            End If
                        Next
                        ' Groups that matched no sheet are dropped, so the confirmation count and
                        ' the progress bar cover only non-empty groups.
                        If single_condition_spliterValueExistlist.Count > 0 Then
                            spliterValueExistlist.Add(single_condition_spliterValueExistlist)
                        End If
                    End If
                Next

                If spliterValueExistlist.Count = 0 Then
                    MsgBox("条件为空", MsgBoxStyle.Information, "提示")
                    Exit Sub
                End If

                If MsgBox(ResourceStrings.StringTable.GetString(427388) & CStr(spliterValueExistlist.Count) & ResourceStrings.StringTable.GetString(427420), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "提示") = MsgBoxResult.No Then
                    Exit Sub
                End If

                ' Screen updating, link prompts and automatic calculation are switched off for the
                ' loop. The original calculation mode and sheet selection are kept so they can be
                ' restored on completion, and the calculation mode also on cancellation.
                AddinGlobals.ExcelApp.ScreenUpdating = False
                AddinGlobals.ExcelApp.AskToUpdateLinks = False
                SetOptionGroupsEnabled(True)
                DB_ProgressBar3.Value = 0
                DB_ProgressBar3.Maximum = spliterValueExistlist.Count
                If AddinGlobals.IsWpsHost Then
                    AddinGlobals.ExcelApp.WindowState = Excel.XlWindowState.xlMinimized
                End If
                selectedSheets = AddinGlobals.ExcelApp.ActiveWindow.SelectedSheets
                OriCalculation = AddinGlobals.ExcelApp.Calculation
                AddinGlobals.ExcelApp.Calculation = Excel.XlCalculation.xlCalculationManual
                hiddenSheetSkipped = False
                protectedSheetFound = False

                count = 0
                For Each sheetGroup As List(Of String) In spliterValueExistlist
                    ' count increases before any skip, so a group skipped at the Continue For
                    ' statements leaves a gap in the numbered file names.
                    count += 1
                    DB_ProgressBar3.Value = DB_ProgressBar3.Value + 1
                    ' DoEvents lets the form handle input during the loop, which is how
                    ' _closingRequested can become True. Cancelling restores the host settings but
                    ' leaves files already saved in place.
                    Application.DoEvents()
                    If _closingRequested Then
                        AddinGlobals.ExcelApp.ScreenUpdating = True
                        AddinGlobals.ExcelApp.DisplayAlerts = True
                        AddinGlobals.ExcelApp.AskToUpdateLinks = True
                        If AddinGlobals.IsWpsHost Then
                            AddinGlobals.ExcelApp.WindowState = Excel.XlWindowState.xlMaximized
                        End If
                        AddinGlobals.ExcelApp.Calculation = OriCalculation
                        Exit Sub
                    End If

                    If Not ignoreHidden Then
                        ' The loop walks backwards so RemoveAt does not shift the indices still to
                        ' be visited. Hidden sheets are unhidden in the source workbook, unless
                        ' its structure is protected. In that case they are dropped from the group
                        ' and reported in the final message.
                        For k As Integer = sheetGroup.Count - 1 To 0 Step -1
                            Dim sheetName As String = sheetGroup(k)
                            Dim sheet As Excel.Worksheet = currentworkbook.Sheets(sheetName)
                            If sheet.Visible <> Excel.XlSheetVisibility.xlSheetVisible Then
                                If currentworkbook.ProtectStructure Then
                                    hiddenSheetSkipped = True
                                    sheetGroup.RemoveAt(k)
                                Else
                                    sheet.Visible = Excel.XlSheetVisibility.xlSheetVisible
                                End If
                            End If
                        Next
                    End If

                    If sheetGroup.Count > 0 Then
                        Try
                            ' The resource-named method is called on the whole group of sheets,
                            ' and the copied selection opens as a new workbook.
                            CallByName(currentworkbook.Worksheets(sheetGroup.ToArray()), ResourceStrings.StringTable.GetString(13336), CallType.Method)
                            AddinGlobals.ExcelApp.ActiveWindow.SelectedSheets.Copy()
                        Catch ex As Exception
                            ' On error 1004 the group is copied one sheet at a time instead. The
                            ' first copy creates the new workbook, and each later sheet is copied
                            ' with that workbook's current last worksheet as its single named
                            ' argument. Any other error is reported and the group is skipped
                            ' without a file.
                            If Err.Number = 1004 Then
                                CallByName(currentworkbook.Worksheets(sheetGroup(0)), ResourceStrings.StringTable.GetString(13336), CallType.Method)
                                newworkbook = Nothing
                                For Each groupSheetName As String In sheetGroup
                                    If newworkbook IsNot Nothing Then
                                        NewLateBinding.LateCall(currentworkbook.Sheets(groupSheetName), Nothing, CStr(GetOwnerAt(13302)), New Object() {newworkbook.Worksheets(newworkbook.Worksheets.Count)}, New String() {CStr(GetOwnerAt(110776))}, Nothing, Nothing, True)
                                    Else
                                        CallByName(currentworkbook.Sheets(groupSheetName), CStr(GetOwnerAt(13302)), CallType.Method)
                                        newworkbook = AddinGlobals.ExcelApp.ActiveWorkbook
                                    End If
                                Next
                            Else
                                AddinGlobals.ReportError()
                                Continue For
                            End If
                        End Try
                    Else
                        Continue For
                    End If

                    ' Takes the new workbook from ActiveWorkbook, relying on the copy having made
                    ' it active.
                    newworkbook = AddinGlobals.ExcelApp.ActiveWorkbook

                    If Not keepFormulas Then
                        If AddinGlobals.ExcelApp.ActiveWindow.SelectedSheets.Count > 1 Then
                            ' When several sheets are still grouped in the new workbook, the
                            ' resource-named method is called on the application before the sheets
                            ' are converted one by one.
                            CallByName(AddinGlobals.ExcelApp, ResourceStrings.StringTable.GetString(13336), CallType.Method)
                        End If
                        For Each wsheet As Excel.Worksheet In newworkbook.Worksheets
                            currentsheet = wsheet
                            ' Re-protecting with the listed options and then unprotecting without
                            ' a password is attempted first. A sheet that still reports
                            ' ProtectContents afterwards keeps its formulas and only sets
                            ' protectedSheetFound.
                            If currentsheet.ProtectContents Then
                                currentsheet.Protect(DrawingObjects:=True, Contents:=True, AllowFiltering:=True)
                                currentsheet.Unprotect()
                            End If
                            If currentsheet.ProtectContents Then
                                protectedSheetFound = True
                            Else
                                ' Clearing the filter first means the whole-sheet copy and paste
                                ' also reaches rows the filter had hidden.
                                If wsheet.FilterMode Then
                                    wsheet.ShowAllData()
                                End If
                                ' Pasting the sheet's own cells back as values replaces every
                                ' formula with its current result.
                                currentsheet.Cells.Copy()
                                currentsheet.Cells.PasteSpecial(Excel.XlPasteType.xlPasteValues, Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                                currentsheet.Activate()
                                CallByName(currentsheet.Cells(1), ResourceStrings.StringTable.GetString(13336), CallType.Method)
                            End If
                            currentsheet = Nothing
                            ' Clearing CutCopyMode after each sheet drops the copy marquee and
                            ' clipboard state before the next sheet is copied.
                            AddinGlobals.ExcelApp.CutCopyMode = False
                        Next
                    End If

                    foundCell = Nothing
                    firstAddress = ""
                    For Each newSheet As Excel.Worksheet In newworkbook.Worksheets
                        ' Source cells are looked up by the copied sheet's name, so each sheet in
                        ' the new workbook must carry the same name as its source.
                        sourceSheet = currentworkbook.Sheets(newSheet.Name)
                        If keepFormulas Then
                            ' With formulas kept, the conversion block above did not run, so the
                            ' same unprotect attempt is made here before searching.
                            If newSheet.ProtectContents Then
                                newSheet.Protect(DrawingObjects:=True, Contents:=True, AllowFiltering:=True)
                                newSheet.Unprotect()
                            End If
                        End If
                        If Not newSheet.ProtectContents Then
                            ' Each cell whose whole value equals the search value is overwritten
                            ' with the value at the same address in the source sheet.
                            foundCell = newSheet.Cells.Find(What:=GetOwnerAt(55492), LookIn:=Excel.XlFindLookIn.xlValues, LookAt:=Excel.XlLookAt.xlWhole, SearchDirection:=Excel.XlSearchDirection.xlNext)
                            If foundCell IsNot Nothing Then
                                firstAddress = ""
                                ' FindNext wraps around to the first cell that still matches after
                                ' its overwrite. Stopping on a return to it (firstAddress) ends the
                                ' loop after one pass. A Nothing result ends it once no cell
                                ' matches any more.
                                Do
                                    sourceCell = sourceSheet.Range(foundCell.Address)
                                    foundCell.Value = sourceCell.Value
                                    ' Only a cell that still equals the search value, compared
                                    ' case-insensitively, becomes firstAddress. For matches at B2
                                    ' and C5, where B2's source value equals the search value and
                                    ' C5's does not, firstAddress becomes B2 and the loop ends
                                    ' when FindNext returns to B2.
                                    If firstAddress = "" AndAlso StrComp(CStr(foundCell.Value), CStr(GetOwnerAt(55492)), CompareMethod.Text) = 0 Then firstAddress = foundCell.Address
                                    foundCell = newSheet.Cells.FindNext(foundCell)
                                Loop While foundCell IsNot Nothing AndAlso foundCell.Address <> firstAddress
                            End If

                            ' Same write-back for a second search value, with firstAddress reset
                            ' so the previous search's stop cell is not reused.
                            foundCell = newSheet.Cells.Find(What:=ResourceStrings.StringTable.GetString(55460), LookIn:=Excel.XlFindLookIn.xlValues, LookAt:=Excel.XlLookAt.xlWhole, SearchDirection:=Excel.XlSearchDirection.xlNext)
                            If foundCell IsNot Nothing Then
                                firstAddress = ""
                                Do
                                    sourceCell = sourceSheet.Range(foundCell.Address)
                                    foundCell.Value = sourceCell.Value
                                    If firstAddress = "" AndAlso StrComp(CStr(foundCell.Value), ResourceStrings.StringTable.GetString(55460), CompareMethod.Text) = 0 Then firstAddress = foundCell.Address
                                    foundCell = newSheet.Cells.FindNext(foundCell)
                                Loop While foundCell IsNot Nothing AndAlso foundCell.Address <> firstAddress
                            End If

                            ' Same write-back for the third search value.
                            foundCell = newSheet.Cells.Find(What:=ResourceStrings.StringTable.GetString(55478), LookIn:=Excel.XlFindLookIn.xlValues, LookAt:=Excel.XlLookAt.xlWhole, SearchDirection:=Excel.XlSearchDirection.xlNext)
                            If foundCell IsNot Nothing Then
                                firstAddress = ""
                                Do
                                    sourceCell = sourceSheet.Range(foundCell.Address)
                                    foundCell.Value = sourceCell.Value
                                    If firstAddress = "" AndAlso StrComp(CStr(foundCell.Value), ResourceStrings.StringTable.GetString(55478), CompareMethod.Text) = 0 Then firstAddress = foundCell.Address
                                    foundCell = newSheet.Cells.FindNext(foundCell)
                                Loop While foundCell IsNot Nothing AndAlso foundCell.Address <> firstAddress
                            End If
                        End If
                    Next

                    ' For the third group the base name is the folder, its trailing suffix and
                    ' then "3". The chosen extension is appended below.
                    fileBaseName = workbookpath & CStr(count)
                    ' If both formats are checked, the workbook is saved twice under the two
                    ' extensions. If neither is checked, it is closed without being saved.
                    If DBr_xlsx.Checked Then
                        newworkbook.SaveAs(fileBaseName & ResourceStrings.StringTable.GetString(24422))
                    End If
                    If DBr_xls.Checked Then
                        newworkbook.SaveAs(fileBaseName & ResourceStrings.StringTable.GetString(24896), 56)
                    End If
                    ' Briefly setting TopMost and refreshing, before and after closing the
                    ' workbook, raises and repaints the form above the host window.
                    Me.TopMost = True
                    Me.Refresh()
                    Me.TopMost = False
                    ' Close(False) discards any changes made after the last SaveAs.
                    newworkbook.Close(False)
                    Me.TopMost = True
                    Me.Refresh()
                    Me.TopMost = False
                Next

                If AddinGlobals.IsWpsHost Then
                    AddinGlobals.ExcelApp.WindowState = Excel.XlWindowState.xlMaximized
                    Me.Activate()
                End If
                AddinGlobals.ExcelApp.Calculation = OriCalculation
                ' The resource-named method is called on the first sheet that was selected before
                ' the run.
                CallByName(selectedSheets(1), CStr(GetOwnerAt(14878)), CallType.Method)
                AddinGlobals.ExcelApp.ScreenUpdating = True
                AddinGlobals.ExcelApp.AskToUpdateLinks = True
                SetOptionGroupsEnabled(False)
                ' When the add-in is not initialised, the form closes itself after the export.
                If Not AddinGlobals.IsInitialized Then
                    Me.Close()
                End If
                currentworkbook = Nothing
                ' The notes for skipped hidden sheets and sheets left protected are appended to
                ' the summary only when the matching flag was set during the loop.
                hiddenNote = CStr(IIf(hiddenSheetSkipped, ResourceStrings.StringTable.GetString(427442), ""))
                protectedNote = CStr(IIf(protectedSheetFound, ResourceStrings.StringTable.GetString(427502), ""))
                ' The reported count is the number of parsed groups, which includes any groups
                ' skipped during the loop.
                MsgBox(ResourceStrings.StringTable.GetString(427570) & CStr(spliterValueExistlist.Count) & ResourceStrings.StringTable.GetString(427582) & hiddenNote & protectedNote, MsgBoxStyle.Information, GetOwnerAt(380))
            Catch ex As Exception
                AddinGlobals.ExcelApp.AskToUpdateLinks = True
                If OriCalculation <> 0 AndAlso AddinGlobals.IsWpsHost Then
                    AddinGlobals.ExcelApp.WindowState = Excel.XlWindowState.xlMaximized
                End If
                AddinGlobals.ReportError()
            End Try
        End Sub

    End Class
End Namespace
