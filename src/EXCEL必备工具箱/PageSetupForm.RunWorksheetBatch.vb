' Applies page setup through ApplyPageSetup to worksheets chosen on this form, either inside the
' active workbook or across workbook files the user picks. Guard checks run first: user info must
' be loaded, at least one printer must be installed, and the name filter and blank-sheet image
' path must be valid. The twelve header/footer fields are then reset and the six header/footer
' boxes normalized before any sheet is touched. In file mode each selected path reuses a workbook
' that was already open, is skipped when a different workbook with that file name is open, or is
' opened, processed and closed with saving. On failure it closes any workbook the batch opened,
' closes the progress window and restores Excel state.
Imports System.IO
Imports ExcelExport
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class PageSetupForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Click handler that runs the whole batch; every early exit leaves workbooks untouched,
        ''' and only the second Try block changes sheets.
        ''' </summary>
        Private Sub RunWorksheetBatch(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Dim screenGraphics As Graphics
            Dim fileIndex, sheetIndex As Double
            Dim sheetMatched As Boolean
            Dim sheetNameFilter As String
            Dim openPaths, openNames As List(Of String)
            Dim progressForm As 进度
            Dim batchMatched As Boolean
            Dim batchNameFilter As String
            Dim activeSheet As Excel.Worksheet
            Dim workbook As Excel.Workbook
            Dim sheet As Excel.Worksheet

            ' An empty LastSheetName gets one retry through LoadUserInfo; if it is still empty the
            ' form closes and the ZCTIP dialog is shown modally instead of running the batch.
            If AddinGlobals.LastSheetName = "" Then
                AddinGlobals.LoadUserInfo()
                If AddinGlobals.LastSheetName = "" Then
                    Me.Close()
                    Call New ZCTIP().ShowDialog()
                    Exit Sub
                End If
            End If
            If AddinGlobals.LastSheetName = "" Then
                Exit Sub
            End If

            ' Graphics.FromHwnd with a zero handle gives the desktop's graphics, so _imageDpi
            ' holds the screen's horizontal DPI before any sheet is processed; the object is
            ' disposed at once.
            screenGraphics = Graphics.FromHwnd(New IntPtr(0))
            _imageDpi = CInt(screenGraphics.DpiX)
            screenGraphics.Dispose()
            ' With no installed printers the form closes and only a message is shown, so
            ' ApplyPageSetup is never reached.
            If GetInstalledPrinters().Count = 0 Then
                Me.Close()
                MsgBox(StringResources.StringResources.GetString(272382), MsgBoxStyle.Information, StringResources.StringResources.GetString(380))
                Exit Sub
            End If

            ' The name filter is required for Option3; because the text is trimmed first, an entry
            ' of only spaces is rejected and focus returns to the box.
            If Option3.Checked Then
                If Trim(Text2.Text) = "" Then
                    MsgBox(WrapIndex(272418), MsgBoxStyle.Information, WrapIndex(380))
                    GetText2(Me).Focus()
                    Exit Sub
                End If
            End If

            ' When the blank-sheet check is on, three conditions must all hold before the batch
            ' runs: the box is not empty, the file exists, and its extension is in the allowed
            ' list.
            If GetBlankSheetCheck(Me).Checked Then
                If BjtpTextBox.Text = "" Then
                    MsgBox(StringResources.StringResources.GetString(272442), MsgBoxStyle.Information, WrapIndex(380))
                    Exit Sub
                End If
                If Not File.Exists(GetBlankSheetText(Me).Text) Then
                    MsgBox(CStr(WrapIndex(272498)) & GetBlankSheetText(Me).Text & StringResources.StringResources.GetString(272554), MsgBoxStyle.Information, StringResources.StringResources.GetString(380))
                    Exit Sub
                End If
                ' Path.GetExtension keeps the leading dot and the result is lowercased before the
                ' lookup, so a path ending in an uppercase extension is compared in lowercase form
                ' against the four listed entries.
                If Not (New String() {StringResources.StringResources.GetString(31302), CStr(WrapIndex(31314)), StringResources.StringResources.GetString(31328), StringResources.StringResources.GetString(31250)}).Contains(Path.GetExtension(GetBlankSheetText(Me).Text).ToLower()) Then
                    MsgBox(StringResources.StringResources.GetString(272498) & BjtpTextBox.Text & StringResources.StringResources.GetString(272568), MsgBoxStyle.Information, StringResources.StringResources.GetString(380))
                    Exit Sub
                End If
            End If

            ' Empties the six path/text fields and sets the six scale fields to 100, so values
            ' from an earlier run cannot carry into this one.
            Try
                _leftHeaderPath = ""
                _centerHeaderPath = ""
                _pendingCaption = ""
                _leftFooterPath = ""
                _centerFooterPath = ""
                _pendingTag = ""
                _leftHeaderScale = 100
                _centerHeaderScale = 100
                _pendingWidth = 100
                _leftFooterScale = 100
                _centerFooterScale = 100
                _pendingScale = 100
                NormalizeHeaderFooterBox(YMleft)
                NormalizeHeaderFooterBox(YMmiddle)
                NormalizeHeaderFooterBox(YMright)
                NormalizeHeaderFooterBox(HeaderLeftText)
                NormalizeHeaderFooterBox(YJmiddle)
                NormalizeHeaderFooterBox(YJright)
            Catch ex As Exception
                ' Error 13 is the VB type-mismatch error; only that one stops the handler, and any
                ' other error here is swallowed and the batch still runs.
                If Err.Number = 13 Then
                    Exit Sub
                End If
            End Try

            ' These locals are set before any work so the Catch block can test workbook, openPaths
            ' and progressForm for Nothing.
            Try
                workbook = Nothing
                sheet = Nothing
                progressForm = Nothing
                openPaths = Nothing
                fileIndex = 0
                sheetIndex = 0

                ' Active-workbook mode: with no workbook open it returns silently, without a
                ' message or any change.
                If GetWatermarkOne(Me).Checked Then
                    If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                        Exit Sub
                    End If
                    workbook = AddinGlobals.ExcelApp.ActiveWorkbook

                    ' Option1 processes every worksheet in index order, from 1 to
                    ' Worksheets.Count.
                    If Option1.Checked Then
                        For sheetIndex = 1 To workbook.Worksheets.Count
                            sheet = CType(workbook.Worksheets(sheetIndex), Excel.Worksheet)
                            ApplyPageSetup(sheet)
                        Next
                    End If

                    ' Option2 uses a 1-based sheet number; a number outside the workbook's range
                    ' does nothing, e.g. a value of 5 in a workbook with 3 worksheets changes no
                    ' sheet.
                    If GetOption2(Me).Checked Then
                        sheetIndex = GetNumericUpDown1(Me).Value
                        If sheetIndex >= 1 And sheetIndex <= workbook.Worksheets.Count Then
                            sheet = CType(workbook.Worksheets(sheetIndex), Excel.Worksheet)
                            ApplyPageSetup(sheet)
                        End If
                    End If

                    If Option3.Checked Then
                        sheetMatched = False
                        ' The empty check above also trims, so a spaces-only entry never reaches
                        ' this point and the filter is never "".
                        sheetNameFilter = Trim(Text2.Text)
                        For sheetIndex = 1 To GetSheetCount(workbook.Worksheets)
                            sheetMatched = False
                            ' With MH unchecked a sheet's name must equal the filter; with MH
                            ' checked InStr only needs the filter inside the name, so a filter of
                            ' Q1 matches both "Q1 Sales" and "Sales Q1".
                            If Not MH.Checked Then
                                If CallByName(workbook.Worksheets(sheetIndex), StringResources.StringResources.GetString(8238), CallType.Get) = sheetNameFilter Then
                                    sheetMatched = True
                                End If
                            End If
                            If MH.Checked Then
                                If InStr(CStr(CallByName(workbook.Worksheets(sheetIndex), StringResources.StringResources.GetString(8238), CallType.Get)), sheetNameFilter) > 0 Then
                                    sheetMatched = True
                                End If
                            End If
                            If sheetMatched Then
                                sheet = CType(workbook.Worksheets(sheetIndex), Excel.Worksheet)
                                ApplyPageSetup(sheet)
                                ' In exact mode the loop stops at the first match, since Excel
                                ' worksheet names are unique within a workbook; in substring mode
                                ' every match is processed.
                                If Not MH.Checked Then
                                    Exit For
                                End If
                            End If
                        Next
                    End If
                Else
                    ' File mode: the file picker stores the user's choice in
                    ' AddinGlobals.SelectionCache, which the loops below read by index.
                    Validation.ExcelHelper.SelectWorkbookFiles(ScaleOptionThree.Checked, GetZoomLabel(Me).Checked, True, "", StringResources.StringResources.GetString(28018), StringResources.StringResources.GetString(24354))
                    ' A cancelled picker is recognised from the cache's string form together with
                    ' its being False, and the handler returns without a message.
                    If Convert.ToString(AddinGlobals.SelectionCache) = StringResources.StringResources.GetString(39952) Then
                        If AddinGlobals.SelectionCache = False Then
                            Exit Sub
                        End If
                    End If
                    ' A missing result or a count property of zero means nothing was selected; the
                    ' user is told and this form is brought back to the front.
                    If AddinGlobals.SelectionCache Is Nothing OrElse CallByName(AddinGlobals.SelectionCache, StringResources.StringResources.GetString(39970), CallType.Get) = 0 Then
                        MsgBox(WrapIndex(39986), MsgBoxStyle.Information, StringResources.StringResources.GetString(380))
                        Me.Activate()
                        Exit Sub
                    End If
                    ' Adding a workbook when none is open guarantees that ActiveSheet exists for
                    ' the late-bound access on the next line.
                    If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                        AddinGlobals.ExcelApp.Workbooks.Add()
                    End If
                    If CallByName(CallByName(AddinGlobals.ExcelApp.ActiveSheet, CStr(WrapIndex(49280)), CallType.Get), CStr(WrapIndex(44612)), CallType.Get) = WrapIndex(49302) Then
                        CallByName(CallByName(AddinGlobals.ExcelApp.ActiveSheet, CStr(WrapIndex(8906)), CallType.Get, StringResources.StringResources.GetString(17648)), StringResources.StringResources.GetString(44630), CallType.Let, StringResources.StringResources.GetString(7406))
                    End If
                    ' Full paths (True) and bare file names (False) of the workbooks open before
                    ' the batch are taken now, so workbooks opened later are never treated as the
                    ' user's own and are closed after processing.
                    openPaths = Validation.ExcelHelper.GetOpenWorkbookNames(True)
                    openNames = Validation.ExcelHelper.GetOpenWorkbookNames(False)
                    ' Screen updates are turned off and the progress window replaces this form;
                    ' DoEvents lets the window paint before the loop starts.
                    AddinGlobals.ExcelApp.ScreenUpdating = False
                    progressForm = New 进度()
                    Me.Hide()
                    progressForm.Show()
                    Application.DoEvents()

                    If GetOption1(Me).Checked Then
                        ' SelectionCache is walked from index 1 to UBound, so index 0 is never
                        ' processed.
                        For fileIndex = 1 To UBound(AddinGlobals.SelectionCache)
                            ' Three cases per path: an already-open workbook is reused by file
                            ' name; a different open workbook sharing the file name blocks
                            ' opening, so an error is shown and the path skipped; otherwise the
                            ' file is opened.
                            If openPaths.Contains(CStr(AddinGlobals.SelectionCache(fileIndex))) Then
                                workbook = AddinGlobals.ExcelApp.Workbooks(Path.GetFileName(CStr(AddinGlobals.SelectionCache(fileIndex))))
                            ElseIf openNames.Contains(Path.GetFileName(CStr(AddinGlobals.SelectionCache(fileIndex)))) Then
                                MsgBox(StringResources.StringResources.GetString(28108) & IIf(AddinGlobals.IsWpsHost, StringResources.StringResources.GetString(28132), StringResources.StringResources.GetString(28142)) & StringResources.StringResources.GetString(28156) & StringResources.StringResources.GetString(28186) & StringResources.StringResources.GetString(28186) & StringResources.StringResources.GetString(28194) & Path.GetFileName(CStr(AddinGlobals.SelectionCache(fileIndex))) & StringResources.StringResources.GetString(28218) & AddinGlobals.SelectionCache(fileIndex) & WrapIndex(28232), MsgBoxStyle.Critical, StringResources.StringResources.GetString(380))
                                Continue For
                            Else
                                ' The active sheet is passed to SaveActiveSheet before
                                ' Workbooks.Open, which changes the active sheet.
                                activeSheet = CType(AddinGlobals.ExcelApp.ActiveSheet, Excel.Worksheet)
                                Validation.ExcelHelper.SaveActiveSheet(activeSheet, True)
                                ' The second argument of Workbooks.Open is UpdateLinks, so
                                ' external links are not refreshed while opening.
                                workbook = AddinGlobals.ExcelApp.Workbooks.Open(CStr(AddinGlobals.SelectionCache(fileIndex)), False)
                            End If
                            For sheetIndex = 1 To GetSheetCount(workbook.Worksheets)
                                ' Labels show the current workbook and sheet name, and DoEvents
                                ' keeps the progress window repainting during long runs.
                                progressForm.StatusLabel.Text = workbook.Name
                                progressForm.TitleLabel.Text = CStr(CallByName(workbook.Worksheets(sheetIndex), CStr(WrapIndex(8238)), CallType.Get))
                                Application.DoEvents()
                                sheet = CType(workbook.Worksheets(sheetIndex), Excel.Worksheet)
                                ApplyPageSetup(sheet)
                            Next
                            ' Only workbooks this loop opened are closed, with their changes
                            ' saved; clearing the reference stops the Catch block from closing the
                            ' same workbook again.
                            If Not openPaths.Contains(CStr(AddinGlobals.SelectionCache(fileIndex))) Then
                                workbook.Close(True)
                                workbook = Nothing
                            End If
                        Next
                    End If

                    ' Per-file version of Option2: a file with fewer sheets than the chosen number
                    ' is left unchanged but, if this loop opened it, is still closed and saved.
                    If GetOption2(Me).Checked Then
                        For fileIndex = 1 To UBound(AddinGlobals.SelectionCache)
                            If openPaths.Contains(CStr(AddinGlobals.SelectionCache(fileIndex))) Then
                                workbook = AddinGlobals.ExcelApp.Workbooks(Path.GetFileName(CStr(AddinGlobals.SelectionCache(fileIndex))))
                            ElseIf openNames.Contains(Path.GetFileName(CStr(AddinGlobals.SelectionCache(fileIndex)))) Then
                                MsgBox(WrapIndex(28108) & IIf(AddinGlobals.IsWpsHost, WrapIndex(28132), WrapIndex(28142)) & WrapIndex(28156) & StringResources.StringResources.GetString(28186) & StringResources.StringResources.GetString(28186) & WrapIndex(28194) & Path.GetFileName(CStr(AddinGlobals.SelectionCache(fileIndex))) & StringResources.StringResources.GetString(28218) & AddinGlobals.SelectionCache(fileIndex) & StringResources.StringResources.GetString(28232), MsgBoxStyle.Critical, StringResources.StringResources.GetString(380))
                                Continue For
                            Else
                                activeSheet = CType(AddinGlobals.ExcelApp.ActiveSheet, Excel.Worksheet)
                                Validation.ExcelHelper.SaveActiveSheet(activeSheet, True)
                                workbook = AddinGlobals.ExcelApp.Workbooks.Open(CStr(AddinGlobals.SelectionCache(fileIndex)), False)
                            End If
                            progressForm.TitleLabel.Text = workbook.Name
                            Application.DoEvents()
                            ' Unlike the active-workbook branch, the number is read from
                            ' NumericUpDown1 directly rather than through GetNumericUpDown1.
                            sheetIndex = NumericUpDown1.Value
                            If sheetIndex >= 1 And sheetIndex <= workbook.Worksheets.Count Then
                                sheet = CType(workbook.Worksheets(sheetIndex), Excel.Worksheet)
                                ApplyPageSetup(sheet)
                            End If
                            If Not openPaths.Contains(CStr(AddinGlobals.SelectionCache(fileIndex))) Then
                                workbook.Close(True)
                                workbook = Nothing
                            End If
                        Next
                    End If

                    ' Per-file version of the Option3 name match, with the same exact-or-substring
                    ' rules and the same first-match stop in exact mode.
                    batchMatched = False
                    If Option3.Checked Then
                        batchNameFilter = Trim(Text2.Text)
                        For fileIndex = 1 To UBound(AddinGlobals.SelectionCache)
                            If openPaths.Contains(CStr(AddinGlobals.SelectionCache(fileIndex))) Then
                                workbook = AddinGlobals.ExcelApp.Workbooks(Path.GetFileName(CStr(AddinGlobals.SelectionCache(fileIndex))))
                            ElseIf openNames.Contains(Path.GetFileName(CStr(AddinGlobals.SelectionCache(fileIndex)))) Then
                                MsgBox(StringResources.StringResources.GetString(28108) & IIf(AddinGlobals.IsWpsHost, StringResources.StringResources.GetString(28132), StringResources.StringResources.GetString(28142)) & StringResources.StringResources.GetString(28156) & WrapIndex(28186) & WrapIndex(28186) & StringResources.StringResources.GetString(28194) & Path.GetFileName(CStr(AddinGlobals.SelectionCache(fileIndex))) & StringResources.StringResources.GetString(28218) & AddinGlobals.SelectionCache(fileIndex) & StringResources.StringResources.GetString(28232), MsgBoxStyle.Critical, WrapIndex(380))
                                Continue For
                            Else
                                activeSheet = CType(AddinGlobals.ExcelApp.ActiveSheet, Excel.Worksheet)
                                Validation.ExcelHelper.SaveActiveSheet(activeSheet, True)
                                workbook = AddinGlobals.ExcelApp.Workbooks.Open(CStr(AddinGlobals.SelectionCache(fileIndex)), False)
                            End If
                            ' Only the workbook name is shown here, once per file, instead of once
                            ' per sheet.
                            GetProgressValue(progressForm).Text = workbook.Name
                            Application.DoEvents()
                            For sheetIndex = 1 To GetSheetCount(workbook.Worksheets)
                                batchMatched = False
                                If Not MH.Checked Then
                                    If CallByName(workbook.Worksheets(sheetIndex), CStr(WrapIndex(8238)), CallType.Get) = batchNameFilter Then
                                        batchMatched = True
                                    End If
                                End If
                                If MH.Checked Then
                                    If InStr(CStr(CallByName(workbook.Worksheets(sheetIndex), CStr(WrapIndex(8238)), CallType.Get)), batchNameFilter) > 0 Then
                                        batchMatched = True
                                    End If
                                End If
                                If batchMatched Then
                                    sheet = CType(workbook.Worksheets(sheetIndex), Excel.Worksheet)
                                    ApplyPageSetup(sheet)
                                    If Not MH.Checked Then
                                        Exit For
                                    End If
                                End If
                            Next
                            If Not openPaths.Contains(CStr(AddinGlobals.SelectionCache(fileIndex))) Then
                                workbook.Close(True)
                                workbook = Nothing
                            End If
                        Next
                    End If
                    ' The progress window exists only in file mode, so it is closed only here,
                    ' after all three option loops.
                    progressForm.Close()
                End If

                ' ScreenUpdating and DisplayAlerts are set back to True in both modes before the
                ' completion message is shown.
                If Not AddinGlobals.IsInitialized Then
                    Me.Close()
                End If
                AddinGlobals.ExcelApp.ScreenUpdating = True
                AddinGlobals.ExcelApp.DisplayAlerts = True
                MsgBox(StringResources.StringResources.GetString(272594), MsgBoxStyle.Information, StringResources.StringResources.GetString(380))
            Catch ex As Exception
                ' openPaths is Nothing in active-workbook mode, so the active workbook is never
                ' closed here; in file mode only a workbook that was not open before the batch is
                ' closed, and its unsaved changes are discarded.
                If workbook IsNot Nothing AndAlso openPaths IsNot Nothing AndAlso Not openPaths.Contains(workbook.FullName) Then
                    workbook.Close(False)
                End If
                ' The progress window exists only once file mode has started, so this form is
                ' shown again only in that case, and only if it has not already been disposed.
                If progressForm IsNot Nothing Then
                    progressForm.Close()
                    If Not Me.IsDisposed Then Me.Show()
                End If
                ' RestoreExcelState runs last so Excel's state is put back whichever step failed.
                AddinGlobals.RestoreExcelState()
            End Try
        End Sub

    End Class
End Namespace
