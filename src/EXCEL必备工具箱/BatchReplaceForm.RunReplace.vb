Imports System.IO
Imports System.Text.RegularExpressions
Imports Microsoft.Office.Interop
Imports ExcelExport
Imports SheetExport
Imports Validation

Namespace EXCEL必备工具箱
    Partial Public Class BatchReplaceForm
        Inherits Form

        ''' <summary>
        ''' Runs one of three replace modes, chosen by tab and radio button. These are plain cell
        ''' text, cell notes, or a list of find/replace pairs, applied to the selection, the active
        ''' sheet, the active workbook or chosen files.
        ''' </summary>
        Private Sub ProcessWorkbookComments(sender As Object, e As EventArgs)
            Dim rng As Excel.Range
            Dim compareMode As Integer
            Dim useRegex As Boolean
            Dim cellOption As Boolean
            Dim listOption As Boolean
            Dim selApp As Excel.Application
            Dim commentApp As Excel.Application
            Dim batchApp As Excel.Application
            Dim findList() As String
            Dim replaceList() As String
            Dim findItem As String
            Dim replaceItem As String
            Dim rowIndex As Integer
            Dim openFullNames As List(Of String)
            Dim openNames As List(Of String)
            Dim fileName As String
            Dim wb As Excel.Workbook
            Dim saveChanges As Boolean
            Dim ignoreCase As Boolean
            Dim cell As Excel.Range
            Dim options As RegexOptions
            Dim ws As Excel.Worksheet
            Dim activeSheet As Excel.Worksheet
            Dim commentText As String
            Dim fileIndex As Integer

            Try
                ' Resources are loaded lazily. If the sheet name is still empty after loading, the
                ' dialog closes and ZCTIP is shown instead of running the replace.
                If AddinGlobals.LastSheetName = "" Then
                    InitializeResources()
                    If AddinGlobals.LastSheetName = "" Then
                        Me.Close()
                        Call New ZCTIP().ShowDialog()
                        Exit Sub
                    End If
                End If
                If AddinGlobals.LastSheetName = "" Then Exit Sub

                ws = AddinGlobals.ExcelApp.ActiveSheet
                _findText = CZ.Text
                _replaceText = GetHeaderLabel(Me).Text
                _optionFlag = XSZ.Checked
                ignoreCase = False
                ' Each tab has its own case checkbox. With any other tab selected the comparison
                ' stays case-sensitive.
                If TabControl1.SelectedIndex = 0 Then ignoreCase = PT_HLDXX.Checked
                If TabControl1.SelectedIndex = 1 Then ignoreCase = DZB_HLDXX.Checked
                ' Binary compares exactly, and Text makes Replace ignore case. This applies only
                ' to the non-regex path, while the regex path takes case from its options.
                compareMode = IIf(Not ignoreCase, CompareMethod.Binary, CompareMethod.Text)
                useRegex = GetConfirmCheckBox(Me).Checked
                options = RegexOptions.None
                If multiLineCheckBox.Checked Then options = options Or RegexOptions.Multiline
                If ignoreCase Then options = options Or RegexOptions.IgnoreCase
                ' The pattern is compiled once and shared by every cell. An invalid pattern throws
                ' here and goes to the Catch block. When regex mode is off, _findRegex is not
                ' rebuilt and is not read.
                If useRegex Then _findRegex = New Regex(_findText, options)
                Clipboard.GetData(DataFormats.UnicodeText)
                cellOption = cDYG.Checked
                listOption = GetOptionCheckBox(Me).Checked

                If TabControl1.SelectedIndex = 0 Then
                    If GetRadioButton1(Me).Checked Then
                        selApp = AddinGlobals.ExcelApp
                        If FW.SelectedIndex = 0 Then
                            ' Processing goes on only when the selection's type name equals
                            ' resource string 8906.
                            If TypeName(selApp.Selection) <> CStr(GetResourceString(8906)) Then Exit Sub
                            rng = selApp.Selection
                            ' Limiting the selection to the used range keeps selections of whole
                            ' columns or rows from walking every empty cell. Intersect gives
                            ' Nothing when the two ranges do not overlap, and that ends the run.
                            rng = selApp.Intersect(ws.UsedRange, rng)
                            If rng Is Nothing Then Exit Sub
                            ExcelSheetExporter.PrepareRange(rng, 0)
                            AddinGlobals.ExcelApp.ScreenUpdating = False
                            For Each cell In rng
                                ReplaceInCell(cell, useRegex, cellOption, ignoreCase)
                            Next
                        End If
                        If FW.SelectedIndex = 1 Then
                            rng = ws.UsedRange
                            If rng Is Nothing Then Exit Sub
                            AddinGlobals.ExcelApp.ScreenUpdating = False
                            ExcelSheetExporter.PrepareRange(rng, 0)
                            For Each cell In rng
                                ReplaceInCell(cell, useRegex, cellOption, ignoreCase)
                            Next
                        End If
                        If FW.SelectedIndex = 2 Then
                            ExcelSheetExporter.PrepareWorkbook(selApp.ActiveWorkbook, 1)
                            AddinGlobals.ExcelApp.ScreenUpdating = False
                            For Each ws In selApp.ActiveWorkbook.Worksheets
                                rng = ws.UsedRange
                                If rng IsNot Nothing Then
                                    For Each cell In rng
                                        ReplaceInCell(cell, useRegex, cellOption, ignoreCase)
                                    Next
                                End If
                            Next
                        End If
                        selApp = Nothing
                        AddinGlobals.ExcelApp.ScreenUpdating = True
                        ExcelSheetExporter.ShowStatus(ResourceStrings.StringTable.GetString(259658))
                        If AddinGlobals.IsInitialized Then
                            SetControlsEnabled(False)
                        Else
                            Me.Close()
                        End If
                        MsgBox(GetResourceString(259678), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    End If

                    If RadioButton2.Checked Then
                        ' With both texts empty there is nothing to change in notes, so the method
                        ' ends without a message.
                        If _findText = "" And _replaceText = "" Then Exit Sub
                        commentApp = AddinGlobals.ExcelApp
                        If ComboBoxGetter(Me).SelectedIndex = 0 Then
                            If TypeName(commentApp.Selection) <> CStr(GetResourceString(8906)) Then Exit Sub
                            rng = commentApp.Selection
                            rng = ExcelHelper.GetCommentCells(rng)
                            If rng Is Nothing Then Exit Sub
                            AddinGlobals.ExcelApp.ScreenUpdating = False
                            ExcelSheetExporter.PrepareRange(rng, 0)
                            For Each cell In rng
                                commentText = ExcelHelper.GetCellComment(cell)
                                ' Cells whose note text is empty are left untouched, so no note is
                                ' written to them.
                                If commentText <> "" Then
                                    If useRegex Then
                                        ' Regex.Replace rewrites every match, and $ sequences in
                                        ' the replace text are treated as group references, such
                                        ' as $1.
                                        cell.Comment.Text(_findRegex.Replace(commentText, _replaceText))
                                    Else
                                        ' A start of 1 keeps the whole string, and a count of -1
                                        ' replaces every occurrence.
                                        cell.Comment.Text(Replace(commentText, _findText, _replaceText, 1, -1, compareMode))
                                    End If
                                End If
                            Next
                        End If
                        If FW.SelectedIndex = 1 Then
                            rng = GetExcelRange(ws.UsedRange)
                            If rng Is Nothing Then Exit Sub
                            AddinGlobals.ExcelApp.ScreenUpdating = False
                            ExcelSheetExporter.PrepareRange(rng, 0)
                            For Each cell In rng
                                commentText = ExcelHelper.GetCellComment(cell)
                                If commentText <> "" Then
                                    If useRegex Then
                                        cell.Comment.Text(_findRegex.Replace(commentText, _replaceText))
                                    Else
                                        cell.Comment.Text(Replace(commentText, _findText, _replaceText, 1, -1, compareMode))
                                    End If
                                End If
                            Next
                        End If
                        If FW.SelectedIndex = 2 Then
                            AddinGlobals.ExcelApp.ScreenUpdating = False
                            ExcelSheetExporter.PrepareWorkbook(commentApp.ActiveWorkbook, 1)
                            For Each ws In commentApp.ActiveWorkbook.Worksheets
                                rng = ExcelHelper.GetCommentCells(ws.UsedRange)
                                If rng IsNot Nothing Then
                                    For Each cell In rng
                                        commentText = ExcelHelper.GetCellComment(cell)
                                        If commentText <> "" Then
                                            If useRegex Then
                                                cell.Comment.Text(_findRegex.Replace(commentText, _replaceText))
                                            Else
                                                cell.Comment.Text(Replace(commentText, _findText, _replaceText, 1, -1, compareMode))
                                            End If
                                        End If
                                    Next
                                End If
                            Next
                        End If
                        commentApp = Nothing
                        AddinGlobals.ExcelApp.ScreenUpdating = True
                        ShowMessageText(ResourceStrings.StringTable.GetString(259704))
                        MsgBox(ResourceStrings.StringTable.GetString(259724), MsgBoxStyle.Information, GetResourceString(380))
                    End If
                End If

                If TabControl1.SelectedIndex = 1 Then
                    ' Both arrays start with one unused slot at index 0, and real pairs begin at
                    ' index 1. UBound of 0 therefore means no usable pair was entered. For
                    ' example, two filled rows give UBound 2, with the pairs at (1) and (2).
                    findList = New String(0) {}
                    replaceList = New String(0) {}
                    With DataGridView1
                        If .Rows.Count > 0 Then
                            For rowIndex = 0 To .Rows.Count - 1
                                findItem = CStr(DataGridView1.Item(0, rowIndex).Value)
                                replaceItem = CStr(DataGridView1.Item(1, rowIndex).Value)
                                ' Rows with an empty find text are dropped. An empty replace text
                                ' is kept, so that pair deletes its find text. The grid's blank
                                ' new row yields Nothing, and VB compares Nothing as equal to "".
                                If findItem <> "" Then
                                    ' Both arrays grow together, so findList(i) and replaceList(i)
                                    ' always form one pair.
                                    ReDim Preserve findList(UBound(findList) + 1)
                                    ReDim Preserve replaceList(UBound(replaceList) + 1)
                                    findList(UBound(findList)) = findItem
                                    replaceList(UBound(replaceList)) = replaceItem
                                End If
                            Next
                        End If
                    End With
                    If UBound(findList) = 0 Then
                        MsgBox(GetResourceString(259750), MsgBoxStyle.Information, GetResourceString(380))
                        Exit Sub
                    End If
                    ' The list tab has its own copy of this option, and it replaces the value read
                    ' from XSZ.
                    _optionFlag = DZBxsz.Checked
                    batchApp = AddinGlobals.ExcelApp
                    If FW.SelectedIndex = 0 Then
                        If TypeName(batchApp.Selection) <> ResourceStrings.StringTable.GetString(8906) Then Exit Sub
                        rng = batchApp.Selection
                        rng = batchApp.Intersect(ws.UsedRange, rng)
                        If rng Is Nothing Then Exit Sub
                        AddinGlobals.ExcelApp.ScreenUpdating = False
                        ExcelSheetExporter.PrepareRange(rng, 0)
                        For Each cell In rng
                            BatchReplaceInCell(cell, findList, replaceList, listOption, True, ignoreCase)
                        Next
                    End If
                    If FW.SelectedIndex = 1 Then
                        rng = ws.UsedRange
                        If rng Is Nothing Then Exit Sub
                        AddinGlobals.ExcelApp.ScreenUpdating = False
                        ExcelSheetExporter.PrepareRange(rng, 0)
                        For Each cell In rng
                            BatchReplaceInCell(cell, findList, replaceList, listOption, True, ignoreCase)
                        Next
                    End If
                    If ComboBoxGetter(Me).SelectedIndex = 2 Then
                        AddinGlobals.ExcelApp.ScreenUpdating = False
                        ExcelSheetExporter.PrepareWorkbook(batchApp.ActiveWorkbook, 1)
                        For Each ws In batchApp.ActiveWorkbook.Worksheets
                            rng = ws.UsedRange
                            If rng IsNot Nothing Then
                                For Each cell In rng
                                    BatchReplaceInCell(cell, findList, replaceList, listOption, True, ignoreCase)
                                Next
                            End If
                        Next
                    End If
                    If ComboBoxGetter(Me).SelectedIndex = 3 Then
                        ' Batch mode changes files on disk, so it asks for confirmation before any
                        ' file is picked.
                        If MsgBox(ResourceStrings.StringTable.GetString(259790), MsgBoxStyle.YesNo Or MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
                        ExcelHelper.SelectFiles(True, False, True, "", ResourceStrings.StringTable.GetString(28018), CStr(GetResourceString(24354)))
                        ' A False value in the selection cache ends the batch and returns focus to
                        ' the dialog.
                        If TypeName(AddinGlobals.SelectionCache) = CStr(GetResourceString(39952)) AndAlso AddinGlobals.SelectionCache = False Then
                            Me.Activate()
                            Exit Sub
                        End If
                        ' An empty cache, or one whose count property named by resource 39970 is
                        ' 0, reports that no file was chosen.
                        If AddinGlobals.SelectionCache Is Nothing OrElse CallByName(AddinGlobals.SelectionCache, ResourceStrings.StringTable.GetString(39970), CallType.Get) = 0 Then
                            MsgBox(ResourceStrings.StringTable.GetString(39986), MsgBoxStyle.Information, GetResourceString(380))
                            Me.Activate()
                            Exit Sub
                        End If
                        ' Excel cannot hold two workbooks with the same file name at once. So a
                        ' chosen file whose full path is already open is reused as it stands, and
                        ' a chosen file that only shares its short name with an open workbook gets
                        ' a message and is skipped.
                        openFullNames = ExcelHelper.GetOpenWorkbookNames(True)
                        openNames = ExcelHelper.GetOpenWorkbookNames(False)
                        fileName = ""
                        wb = Nothing
                        saveChanges = False
                        batchApp.ScreenUpdating = False
                        ' This suppresses link-update prompts while files open unattended. It is
                        ' switched back on after the loop and on the cancel path.
                        batchApp.AskToUpdateLinks = False
                        SetControlsEnabled(True)
                        ProgressBar1.Value = 0
                        ' The bar's maximum equals the number of files, so it advances by one per
                        ' file.
                        ProgressBar1.Maximum = UBound(AddinGlobals.SelectionCache)
                        ' The selection cache is read from index 1 to its UBound, and index 0 is
                        ' never used. With three files the bar runs from 0 to 3 and fills exactly
                        ' on the last file.
                        For fileIndex = 1 To UBound(AddinGlobals.SelectionCache)
                            fileName = CStr(AddinGlobals.SelectionCache(fileIndex))
                            ProgressBar1.Value += 1
                            ' DoEvents lets a close request be handled between files. The settings
                            ' changed for the batch are restored before leaving. Files finished
                            ' before that point are not revisited.
                            System.Windows.Forms.Application.DoEvents()
                            If _isClosing Then
                                AddinGlobals.ExcelApp.ScreenUpdating = True
                                AddinGlobals.ExcelApp.DisplayAlerts = True
                                AddinGlobals.ExcelApp.AskToUpdateLinks = True
                                Exit Sub
                            End If
                            If openFullNames.Contains(fileName) Then
                                wb = batchApp.Workbooks(Path.GetFileName(fileName))
                            ElseIf openNames.Contains(Path.GetFileName(fileName)) Then
                                MsgBox(GetResourceString(28108) & IIf(AddinGlobals.IsWpsHost, GetResourceString(28132), ResourceStrings.StringTable.GetString(28142)) & ResourceStrings.StringTable.GetString(28156) & ResourceStrings.StringTable.GetString(28186) & ResourceStrings.StringTable.GetString(28186) & GetResourceString(110708) & Path.GetFileName(fileName) & ResourceStrings.StringTable.GetString(110730) & fileName & GetResourceString(110740), MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(380))
                                Continue For
                            Else
                                ' The active sheet is recorded before Open, because opening a
                                ' workbook makes that workbook active.
                                activeSheet = AddinGlobals.ExcelApp.ActiveSheet
                                ExcelHelper.RememberSheet(activeSheet, True)
                                wb = batchApp.Workbooks.Open(fileName, False)
                            End If
                            ' Switching TopMost on and off brings the dialog back in front of the
                            ' workbook that was just opened without leaving it pinned above Excel.
                            Me.TopMost = True
                            Me.Activate()
                            Me.TopMost = False
                            ' This is reset for every file so one file's result never decides how
                            ' the next file is closed.
                            saveChanges = False
                            For Each ws In wb.Worksheets
                                rng = ws.UsedRange
                                If rng IsNot Nothing Then
                                    For Each cell In rng
                                        BatchReplaceInCell(cell, findList, replaceList, listOption, saveChanges, ignoreCase)
                                    Next
                                End If
                            Next
                            ' Workbooks that were open before the batch stay open and unsaved.
                            ' Only the ones this loop opened are closed, and saveChanges decides
                            ' whether they are saved.
                            If Not openFullNames.Contains(wb.FullName) Then
                                wb.Close(saveChanges)
                                wb = Nothing
                            End If
                        Next
                        ProgressBar1.Visible = False
                        batchApp.ScreenUpdating = True
                        batchApp.AskToUpdateLinks = True
                        SetControlsEnabled(False)
                        AddinGlobals.SelectionCache = Nothing
                    End If
                    batchApp = Nothing
                    AddinGlobals.ExcelApp.ScreenUpdating = True
                    ExcelSheetExporter.ShowStatus(ResourceStrings.StringTable.GetString(259844))
                    If AddinGlobals.IsInitialized Then
                        SetControlsEnabled(False)
                    Else
                        Me.Close()
                    End If
                    MsgBox(ResourceStrings.StringTable.GetString(259868), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                End If
            Catch ex As Exception
                ' Every failure ends here, including a bad pattern or a file that fails to open.
                AddinGlobals.ExcelApp.AskToUpdateLinks = True
                If wb IsNot Nothing AndAlso Not openFullNames.Contains(wb.FullName) Then wb.Close(False)
                AddinGlobals.ReportError()
            End Try
        End Sub
    End Class
End Namespace
