' Merges worksheets from workbooks the user picks into the active workbook, by one of three
' selection rules, with the selected option buttons choosing where each copy goes.
' ProcessWorkbookSheets runs in two stages. The first stage checks the preconditions, lets the
' user pick and order the files in AddinGlobals.SelectionCache, and returns to the form on any
' failure. The second stage suppresses Excel prompts and screen updates, opens or reuses each
' source workbook, and copies the chosen sheets through CopySheetAndRename. It then removes
' placeholder sheets and restores the host's settings. WkMain, the progress form and the lists of
' already-open workbooks are shared across all three merge loops.
Imports System.IO
Imports ExcelHost
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class MergeForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Handles the merge command. Option4 hands off to MergeSelectedWorkbooks. Otherwise
        ''' Option1 copies every sheet, Option2 copies the sheet at the index typed in Text1, and
        ''' Option3 copies sheets whose names match Text2. Option5 appends each copy after the last
        ''' sheet and Option6 inserts it before the first.
        ''' </summary>
        Private Sub ProcessWorkbookSheets(sender As Object, e As EventArgs)
            Dim Wk As Excel.Workbook
            Dim WkMain As Excel.Workbook
            Dim ShNew As Excel.Worksheet
            Dim BookTitle As String
            Dim Sh As Excel.Worksheet
            Dim FileIdx As Integer
            ' The loop counters are Doubles but serve as 1-based sheet and selection indexes. j
            ' also takes the parsed value of Text1.
            Dim i As Double
            Dim j As Double
            ' Holds the sheets that were already in WkMain before the merge, so they can be
            ' deleted afterwards.
            Dim TempSheets() As Excel.Worksheet
            ' Stores the active window's state before it is minimized, so it can be restored at
            ' the end or in the error handler.
            Dim WinState As Integer
            Dim OpenFullNames As List(Of String)
            Dim SheetName As String
            Dim HasXlsx As Boolean
            Dim proF As 进度
            Dim OpenNames As List(Of String)
            Dim SourceSheet As Excel.Worksheet
            Dim Matched As Boolean
            Dim Fn As String

            ' A second load attempt is made before giving up. If LastSheetName is still empty, the
            ' form closes and the ZCTIP dialog is shown instead of merging.
            If AddinGlobals.LastSheetName = "" Then
                AddinGlobals.LoadLastSheetName()
                If AddinGlobals.LastSheetName = "" Then
                    Me.Close()
                    Call New ZCTIP().ShowDialog()
                    Exit Sub
                End If
            End If

            If AddinGlobals.LastSheetName = "" Then
                Exit Sub
            End If

            ' Option4 takes a separate path, so nothing below runs for it.
            If Option4.Checked Then
                MergeSelectedWorkbooks()
                Exit Sub
            End If

            Wk = Nothing
            SourceSheet = Nothing
            WkMain = Nothing
            ShNew = Nothing
            BookTitle = ""
            ' The progress form is created before the first Try so that both error handlers can
            ' reach it.
            proF = New 进度()

            Try
                Me.Hide()

                ' An active sheet is read right after, so an empty host gets a new workbook first.
                If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                    AddinGlobals.ExcelApp.Workbooks.Add()
                End If

                Sh = AddinGlobals.ExcelApp.ActiveSheet
                Validation.ExcelHelper.CheckSheet(Sh, True)
                ' The checks that follow read AddinGlobals.SelectionCache once this call returns.
                Validation.ExcelHelper.SelectFiles(CwjjCheckBox.Checked, CzmlCheckBox.Checked, True, "", ResourceStrings.StringTable.GetString(28018), ResourceStrings.StringTable.GetString(24354))

                ' If SelectionCache holds a value whose type name matches a resource string and
                ' that value equals False, the form reappears and nothing is merged.
                If TypeName(AddinGlobals.SelectionCache) = ResourceStrings.StringTable.GetString(39952) Then
                    If AddinGlobals.SelectionCache = False Then
                        Me.Show()
                        Exit Sub
                    End If
                End If

                ' A property read by name from SelectionCache returning 0 counts as an empty
                ' selection, as does Nothing. The user gets an information message.
                If AddinGlobals.SelectionCache Is Nothing OrElse CallByName(AddinGlobals.SelectionCache, ResourceStrings.StringTable.GetString(39970), CallType.Get) = 0 Then
                    MsgBox(GetResourceText(39986), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Me.Show()
                    Exit Sub
                End If

                ' When the active sheet has at most 65536 rows, every selected path is checked.
                ' Its last five characters, lowercased, are compared with a resource string, and
                ' any match stops the merge with an error message.
                If CType(AddinGlobals.ExcelApp.ActiveSheet, Excel.Worksheet).Rows.Count <= 65536 Then
                    HasXlsx = False
                    For FileIdx = 1 To UBound(AddinGlobals.SelectionCache)
                        If Strings.Right(CStr(AddinGlobals.SelectionCache(FileIdx)), 5).ToLower() = CStr(GetResourceText(54920)) Then
                            HasXlsx = True
                            Exit For
                        End If
                    Next
                    If HasXlsx Then
                        MsgBox(ResourceStrings.StringTable.GetString(661112), MsgBoxStyle.Critical, GetResourceText(380))
                        Me.Show()
                        Exit Sub
                    End If
                End If

                ' The ordering dialog runs modally and may leave SelectionCache empty or Nothing.
                ' Both cases are rechecked below.
                Call New FileOrderForm().ShowDialog()

                If AddinGlobals.SelectionCache Is Nothing Then
                    Me.Show()
                    Exit Sub
                End If

                ' Entries are read from index 1 onward, so an upper bound of 0 means nothing is
                ' left to merge.
                If UBound(AddinGlobals.SelectionCache) = 0 Then
                    Me.Show()
                    Exit Sub
                End If

                ' The events are pumped around Hide so the form actually disappears before the
                ' long work starts.
                Application.DoEvents()
                Me.Hide()
                Application.DoEvents()
            Catch ex As Exception
                If proF IsNot Nothing Then
                    proF.TopMost = False
                End If
                ' Error 13 is a type mismatch; it restores screen updating and alerts and ends
                ' here. Any other error is reported and returns to the form.
                If Err.Number = 13 Then
                    AddinGlobals.ExcelApp.ScreenUpdating = True
                    AddinGlobals.ExcelApp.DisplayAlerts = True
                    Exit Sub
                End If
                AddinGlobals.ReportError()
                Me.Show()
                Exit Sub
            End Try

            Try
                Fn = ""
                ' Screen updates, link-update prompts and alerts stay off for the whole merge.
                ' They are switched back on only after the copying and cleanup finish.
                AddinGlobals.ExcelApp.ScreenUpdating = False
                AddinGlobals.ExcelApp.AskToUpdateLinks = False
                WkMain = AddinGlobals.ExcelApp.ActiveWorkbook
                AddinGlobals.ExcelApp.DisplayAlerts = False

                TempSheets = Nothing
                ' Marks the sheets that already exist in WkMain. Each one that passes CheckSheet
                ' and whose named property differs from a resource value is renamed to a resource
                ' prefix plus its index and recorded in TempSheets. For example, the sheet at
                ' index 3 gets the prefix followed by "3".
                For i = 1 To WkMain.Sheets.Count
                    Sh = WkMain.Sheets(i)
                    If Validation.ExcelHelper.CheckSheet(Sh, False) Then
                        If CallByName(WkMain.Sheets(i), CStr(GetResourceText(43576)), CallType.Get) <> GetResourceText(604950) Then
                            ' The array grows by one slot per recorded sheet. It starts as a
                            ' single-slot array on the first hit.
                            If TempSheets Is Nothing Then
                                ReDim TempSheets(0)
                            Else
                                ReDim Preserve TempSheets(UBound(TempSheets) + 1)
                            End If
                            CallByName(WkMain.Sheets(i), CStr(GetResourceText(43576)), CallType.Let, ResourceStrings.StringTable.GetString(143202) & CStr(i))
                            TempSheets(UBound(TempSheets)) = WkMain.Sheets(i)
                        End If
                    End If
                Next

                WinState = CInt(AddinGlobals.ExcelApp.ActiveWindow.WindowState)
                ' The host window is minimized only when the window hook is installed or the host
                ' is WPS. The same condition guards the restore at the end.
                If WindowHooks.WindowHookManager._hookInstalled OrElse AddinGlobals.IsWpsHost Then
                    AddinGlobals.ExcelApp.ActiveWindow.WindowState = Excel.XlWindowState.xlMinimized
                End If

                ' Both lists are taken once, before any source is opened. One holds full paths and
                ' the other holds file names only. Later they decide whether a source is reused,
                ' opened, or rejected, and whether it is closed afterwards.
                OpenFullNames = Validation.ExcelHelper.GetOpenWorkbookNames(True)
                OpenNames = Validation.ExcelHelper.GetOpenWorkbookNames(False)
                ' The progress form shows the current workbook and sheet while the merge runs.
                proF.Show()
                Application.DoEvents()

                If Option1.Checked Then
                    For i = 1 To UBound(AddinGlobals.SelectionCache)
                        Wk = Nothing
                        ' The destination workbook itself is skipped when it appears in the
                        ' selection.
                        If AddinGlobals.SelectionCache(i) <> WkMain.FullName Then
                            ' A workbook already open at the same full path is reused by its file
                            ' name. A different workbook open under the same file name cannot be
                            ' opened alongside it, so that entry gets an error message and is
                            ' skipped.
                            If OpenFullNames.Contains(CStr(AddinGlobals.SelectionCache(i))) Then
                                Wk = AddinGlobals.ExcelApp.Workbooks(Path.GetFileName(CStr(AddinGlobals.SelectionCache(i))))
                            ElseIf Not OpenNames.Contains(Path.GetFileName(CStr(AddinGlobals.SelectionCache(i)))) Then
                                Sh = AddinGlobals.ExcelApp.ActiveSheet
                                Validation.ExcelHelper.CheckSheet(Sh, True)
                                Try
                                    ' The source opens with link updating turned off. If opening
                                    ' fails, the entry is skipped. RefreshMacroState runs only
                                    ' when the error message lacks a resource text.
                                    Wk = AddinGlobals.ExcelApp.Workbooks.Open(CStr(AddinGlobals.SelectionCache(i)), False)
                                Catch ex As Exception
                                    If Not ex.Message.Contains(ResourceStrings.StringTable.GetString(13168)) Then
                                        RefreshMacroState()
                                    End If
                                    Continue For
                                End Try
                            Else
                                MsgBox(GetResourceText(28108) & IIf(AddinGlobals.IsWpsHost, ResourceStrings.StringTable.GetString(28132), GetResourceText(28142)) & ResourceStrings.StringTable.GetString(28156) & ResourceStrings.StringTable.GetString(28186) & ResourceStrings.StringTable.GetString(28186) & GetResourceText(28194) & Path.GetFileName(CStr(AddinGlobals.SelectionCache(i))) & ResourceStrings.StringTable.GetString(28218) & AddinGlobals.SelectionCache(i) & GetResourceText(28232), MsgBoxStyle.Critical, GetResourceText(380))
                                Continue For
                            End If

                            If Wk IsNot Nothing OrElse Validation.ExcelHelper.CheckWorkbookPath(Wk, WkMain.FullName, CStr(AddinGlobals.SelectionCache(i))) Then
                                ' Toggling TopMost around Show brings the progress form to the
                                ' front once without keeping it above other windows.
                                proF.TopMost = True
                                proF.Show()
                                proF.TopMost = False
                                ' The cleaned workbook name is passed to CopySheetAndRename for
                                ' every sheet copied from this workbook.
                                Fn = CleanFormulaText(Wk.Name)

                                For j = 1 To Wk.Sheets.Count
                                    proF.StatusLabel.Text = Wk.Name
                                    proF.TitleLabel.Text = CStr(CallByName(Wk.Sheets(j), CStr(GetResourceText(8238)), CallType.Get))
                                    Application.DoEvents()
                                    SourceSheet = Wk.Worksheets(j)

                                    ' A sheet is skipped when its used-range address and the type
                                    ' name of a value read from its first cell both match resource
                                    ' strings. Every other sheet is copied.
                                    If Not (SourceSheet.UsedRange.Address = ResourceStrings.StringTable.GetString(49302) And TypeName(CallByName(SourceSheet.Cells(1, 1), ResourceStrings.StringTable.GetString(21678), CallType.Get)) = ResourceStrings.StringTable.GetString(92380)) Then
                                        ' A very hidden sheet is lowered to hidden before it is
                                        ' copied.
                                        If SourceSheet.Visible = Excel.XlSheetVisibility.xlSheetVeryHidden Then
                                            SourceSheet.Visible = Excel.XlSheetVisibility.xlSheetHidden
                                        End If

                                        If Option5.Checked Then
                                            ' Passing only the After argument places the copy
                                            ' after the last sheet of WkMain. Option6 instead
                                            ' passes Before and places it in front of the first
                                            ' sheet.
                                            SourceSheet.Copy(, WkMain.Sheets(WkMain.Sheets.Count))
                                            ' CopyFormulas runs only while ExcelVersion stays below
                                            ' 12.
                                            If AddinGlobals.ExcelVersion < 12 Then
                                                Sh = WkMain.ActiveSheet
                                                CopyFormulas(SourceSheet, Sh)
                                            End If
                                        End If

                                        If Option6.Checked Then
                                            SourceSheet.Copy(WkMain.Sheets(1))
                                            If AddinGlobals.ExcelVersion < 12 Then
                                                Sh = WkMain.ActiveSheet
                                                CopyFormulas(SourceSheet, Sh)
                                            End If
                                        End If

                                        ' Excel activates a copied sheet, so the active sheet here
                                        ' is the copy that was just made. It is paired with its
                                        ' source for renaming.
                                        ShNew = WkMain.ActiveSheet
                                        CopySheetAndRename(SourceSheet, ShNew, Fn)
                                    End If
                                Next

                                ' The source closes without saving; one already open before the
                                ' merge is left open.
                                If Not OpenFullNames.Contains(CStr(AddinGlobals.SelectionCache(i))) Then Wk.Close(False)
                            End If
                        End If
                    Next
                End If

                If Option2.Checked Then
                    ' Option2 copies at most one sheet per workbook: the sheet at the position
                    ' typed in Text1.
                    For i = 1 To UBound(AddinGlobals.SelectionCache)
                        If AddinGlobals.SelectionCache(i) <> WkMain.FullName Then
                            Wk = Nothing
                            proF.Show()

                            If OpenFullNames.Contains(CStr(AddinGlobals.SelectionCache(i))) Then
                                Wk = AddinGlobals.ExcelApp.Workbooks(Path.GetFileName(CStr(AddinGlobals.SelectionCache(i))))
                            ElseIf OpenNames.Contains(Path.GetFileName(CStr(AddinGlobals.SelectionCache(i)))) Then
                                MsgBox(GetResourceText(28108) & IIf(AddinGlobals.IsWpsHost, ResourceStrings.StringTable.GetString(28132), ResourceStrings.StringTable.GetString(28142)) & ResourceStrings.StringTable.GetString(28156) & GetResourceText(28186) & GetResourceText(28186) & ResourceStrings.StringTable.GetString(28194) & Path.GetFileName(CStr(AddinGlobals.SelectionCache(i))) & ResourceStrings.StringTable.GetString(28218) & AddinGlobals.SelectionCache(i) & GetResourceText(28232), MsgBoxStyle.Critical, GetResourceText(380))
                                Continue For
                            Else
                                Sh = AddinGlobals.ExcelApp.ActiveSheet
                                Validation.ExcelHelper.CheckSheet(Sh, True)
                                Try
                                    Wk = AddinGlobals.ExcelApp.Workbooks.Open(CStr(AddinGlobals.SelectionCache(i)), False)
                                Catch ex As Exception
                                    If Not ex.Message.Contains(CStr(GetResourceText(13168))) Then
                                        AddinGlobals.ReportError()
                                    End If
                                    Continue For
                                End Try
                            End If

                            If Wk IsNot Nothing OrElse Validation.ExcelHelper.CheckWorkbookPath(Wk, WkMain.FullName, CStr(AddinGlobals.SelectionCache(i))) Then
                                proF.TopMost = False
                                Fn = CleanFormulaText(Wk.Name)
                                proF.TitleLabel.Text = Wk.Name
                                Application.DoEvents()
                                ' The title is the workbook name up to the first occurrence of a
                                ' resource marker, matched without regard to case. For example, if
                                ' the marker starts at position 6, the first 5 characters are
                                ' kept.
                                BookTitle = Strings.Left(Wk.Name, InStr(LCase(Wk.Name), CStr(GetResourceText(41816))) - 1)
                                ' Text that is not numeric makes CDbl throw. The outer handler
                                ' then reports the error.
                                j = CDbl(Text1.Text)

                                ' An index outside 1 to Sheets.Count copies nothing from this
                                ' workbook, but the workbook is still closed below.
                                If j >= 1 And j <= Wk.Sheets.Count Then
                                    SourceSheet = Wk.Worksheets(j)

                                    If Not (SourceSheet.UsedRange.Address = ResourceStrings.StringTable.GetString(49302) And TypeName(CallByName(SourceSheet.Cells(1, 1), CStr(GetResourceText(21678)), CallType.Get)) = ResourceStrings.StringTable.GetString(92380)) Then
                                        If SourceSheet.Visible = Excel.XlSheetVisibility.xlSheetVeryHidden Then
                                            SourceSheet.Visible = Excel.XlSheetVisibility.xlSheetHidden
                                        End If

                                        If Option5.Checked Then
                                            SourceSheet.Copy(, WkMain.Sheets(WkMain.Sheets.Count))
                                            ' With Check1 set, the copy is renamed to the source's
                                            ' title. The copy is found as the last sheet when
                                            ' appended, or as the first sheet when inserted under
                                            ' Option6.
                                            If Check1.CheckState = CheckState.Checked Then
                                                CallByName(WkMain.Sheets(WkMain.Sheets.Count), CStr(GetResourceText(8238)), CallType.Let, BookTitle)
                                            End If
                                            If AddinGlobals.ExcelVersion < 12 Then
                                                Sh = WkMain.ActiveSheet
                                                CopyFormulas(SourceSheet, Sh)
                                            End If
                                        End If

                                        If Option6.Checked Then
                                            SourceSheet.Copy(WkMain.Sheets(1))
                                            If Check1.CheckState = CheckState.Checked Then
                                                CallByName(WkMain.Sheets(1), ResourceStrings.StringTable.GetString(8238), CallType.Let, BookTitle)
                                            End If
                                            If AddinGlobals.ExcelVersion < 12 Then
                                                Sh = WkMain.ActiveSheet
                                                CopyFormulas(SourceSheet, Sh)
                                            End If
                                        End If

                                        ShNew = WkMain.ActiveSheet
                                        CopySheetAndRename(SourceSheet, ShNew, Fn)
                                    End If
                                End If

                                ' As in the Option1 loop, only workbooks this method opened get
                                ' closed.
                                If Not OpenFullNames.Contains(CStr(AddinGlobals.SelectionCache(i))) Then Wk.Close(False)
                            End If
                        End If
                    Next
                End If

                Matched = False

                If Option3.Checked Then
                    ' Leading and trailing spaces of the typed name are ignored for the
                    ' comparison.
                    SheetName = Trim(Text2.Text)

                    For i = 1 To UBound(AddinGlobals.SelectionCache)
                        Wk = Nothing
                        If AddinGlobals.SelectionCache(i) <> WkMain.FullName Then
                            If OpenFullNames.Contains(CStr(AddinGlobals.SelectionCache(i))) Then
                                Wk = AddinGlobals.ExcelApp.Workbooks(Path.GetFileName(CStr(AddinGlobals.SelectionCache(i))))
                            ElseIf Not OpenNames.Contains(Path.GetFileName(CStr(AddinGlobals.SelectionCache(i)))) Then
                                Sh = AddinGlobals.ExcelApp.ActiveSheet
                                Validation.ExcelHelper.CheckSheet(Sh, True)
                                Try
                                    Wk = AddinGlobals.ExcelApp.Workbooks.Open(CStr(AddinGlobals.SelectionCache(i)), False)
                                Catch ex As Exception
                                    If Not ex.Message.Contains(ResourceStrings.StringTable.GetString(13168)) Then
                                        AddinGlobals.ReportError()
                                    End If
                                    Continue For
                                End Try
                            Else
                                MsgBox(ResourceStrings.StringTable.GetString(28108) & IIf(AddinGlobals.IsWpsHost, GetResourceText(28132), ResourceStrings.StringTable.GetString(28142)) & ResourceStrings.StringTable.GetString(28156) & ResourceStrings.StringTable.GetString(28186) & ResourceStrings.StringTable.GetString(28186) & GetResourceText(28194) & Path.GetFileName(CStr(AddinGlobals.SelectionCache(i))) & ResourceStrings.StringTable.GetString(28218) & AddinGlobals.SelectionCache(i) & GetResourceText(28232), MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(380))
                                Continue For
                            End If

                            If Wk IsNot Nothing OrElse Validation.ExcelHelper.CheckWorkbookPath(Wk, WkMain.FullName, CStr(AddinGlobals.SelectionCache(i))) Then
                                proF.TopMost = True
                                proF.Show()
                                proF.TopMost = False
                                Fn = CleanFormulaText(Wk.Name)
                                proF.TitleLabel.Text = Wk.Name
                                Application.DoEvents()
                                BookTitle = Strings.Left(Wk.Name, InStr(LCase(Wk.Name), ResourceStrings.StringTable.GetString(41816)) - 1)

                                For j = 1 To Wk.Sheets.Count
                                    ' Matched is reset for each sheet. Without HeaderMergeCheck it
                                    ' needs an exact name match. With HeaderMergeCheck, the name
                                    ' only has to contain the text, so "Sales" matches "Sales
                                    ' 2024".
                                    Matched = False

                                    If Not HeaderMergeCheck.Checked Then
                                        If CallByName(Wk.Worksheets(j), ResourceStrings.StringTable.GetString(8238), CallType.Get) = SheetName Then
                                            Matched = True
                                        End If
                                    End If

                                    If HeaderMergeCheck.Checked Then
                                        If InStr(CStr(CallByName(Wk.Worksheets(j), ResourceStrings.StringTable.GetString(8238), CallType.Get)), SheetName) > 0 Then
                                            Matched = True
                                        End If
                                    End If

                                    If Matched Then
                                        SourceSheet = Wk.Worksheets(j)

                                        If Not (SourceSheet.UsedRange.Address = ResourceStrings.StringTable.GetString(49302) And TypeName(CallByName(SourceSheet.Cells(1, 1), ResourceStrings.StringTable.GetString(21678), CallType.Get)) = ResourceStrings.StringTable.GetString(92380)) Then
                                            ' With Check2 set, the source sheet itself is renamed
                                            ' to the title before copying, so the copy carries
                                            ' that name.
                                            If Check2.CheckState = CheckState.Checked Then
                                                SourceSheet.Name = BookTitle
                                            End If

                                            If SourceSheet.Visible = Excel.XlSheetVisibility.xlSheetVeryHidden Then
                                                SourceSheet.Visible = Excel.XlSheetVisibility.xlSheetHidden
                                            End If

                                            If Option5.Checked Then
                                                SourceSheet.Copy(, WkMain.Sheets(WkMain.Sheets.Count))
                                                If AddinGlobals.ExcelVersion < 12 Then
                                                    Sh = WkMain.ActiveSheet
                                                    CopyFormulas(SourceSheet, Sh)
                                                End If
                                            End If

                                            If Option6.Checked Then
                                                SourceSheet.Copy(WkMain.Sheets(1))
                                                If AddinGlobals.ExcelVersion < 12 Then
                                                    Sh = WkMain.ActiveSheet
                                                    CopyFormulas(SourceSheet, Sh)
                                                End If
                                            End If

                                            ShNew = WkMain.ActiveSheet
                                            CopySheetAndRename(SourceSheet, ShNew, Fn)
                                        End If

                                        ' The loop stops after the first matching sheet in
                                        ' exact-name mode or when Check2 is set. Only a
                                        ' contains-match without Check2 copies every matching
                                        ' sheet.
                                        If Not HeaderMergeCheck.Checked Or Check2.Checked Then
                                            Exit For
                                        End If
                                    End If
                                Next

                                If Not OpenFullNames.Contains(CStr(AddinGlobals.SelectionCache(i))) Then Wk.Close(False)
                            End If
                        End If
                    Next
                End If

                ' The form returns only when AddinGlobals.IsInitialized is True. Otherwise it
                ' closes.
                If AddinGlobals.IsInitialized Then
                    Me.Show()
                Else
                    Me.Close()
                End If

                proF.Close()

                If TempSheets IsNot Nothing Then
                    ' The recorded sheets are deleted only if WkMain holds more sheets than were
                    ' recorded. This keeps at least one sheet, since Excel will not delete a
                    ' workbook's last sheet. Errors during deletion are ignored.
                    If WkMain.Sheets.Count > TempSheets.Length Then
                        Try
                            For Each TmpSheet As Excel.Worksheet In TempSheets
                                TmpSheet.Delete()
                            Next
                        Catch ex As Exception
                        End Try
                    End If
                End If

                ' Restores the window state saved before the merge, under the same condition that
                ' minimized it.
                If WindowHooks.WindowHookManager._hookInstalled OrElse AddinGlobals.IsWpsHost Then
                    AddinGlobals.ExcelApp.ActiveWindow.WindowState = CType(WinState, Excel.XlWindowState)
                End If

                ' Host settings return to their defaults before the completion message appears.
                AddinGlobals.ExcelApp.ScreenUpdating = True
                AddinGlobals.ExcelApp.DisplayAlerts = True
                AddinGlobals.ExcelApp.AskToUpdateLinks = True
                MsgBox(ResourceStrings.StringTable.GetString(661260), MsgBoxStyle.Information, GetResourceText(380))
            Catch ex As Exception
                ' On failure the progress form is closed and link prompting is turned back on. The
                ' window is restored only if a state was saved, and then the error is reported.
                If proF IsNot Nothing Then
                    proF.TopMost = False
                    proF.Close()
                End If
                If WinState <> 0 AndAlso (WindowHooks.WindowHookManager._hookInstalled OrElse AddinGlobals.IsWpsHost) Then
                    AddinGlobals.ExcelApp.ActiveWindow.WindowState = CType(WinState, Excel.XlWindowState)
                End If
                AddinGlobals.ExcelApp.AskToUpdateLinks = True
                If AddinGlobals.IsInitialized Then
                    Me.Show()
                Else
                    Me.Close()
                End If
                AddinGlobals.ReportError()
            End Try
        End Sub
    End Class
End Namespace
