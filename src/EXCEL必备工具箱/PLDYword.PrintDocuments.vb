' Prints or exports to PDF each qualifying Word file listed in the grid DG, driving a single Word
' automation instance held in the form field _wordApp. The handler first checks add-in state and
' printer availability, then picks export or print mode from the clicked sender. It then loops
' over the rows for the requested number of rounds: it opens each file, optionally hides
' revisions, exports or prints it, and closes it. Word is quit and the field cleared both on
' normal completion and in the error handler, so each click starts with a fresh instance.
Imports Word = Microsoft.Office.Interop.Word

Namespace EXCEL必备工具箱
Partial Public Class PLDYword
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs)
        Dim isExport As Boolean
        Dim rounds, copies As Integer
        Dim outDir As String
        Dim anyDone As Boolean
        Dim pdfDoc As Word.Document
        Dim hideRevisions As Boolean
        Dim fileName, folder As String
        Dim isTarget As Boolean
        Dim lowerName As String
        Dim odialog As FolderBrowserDialog
        Dim savePath As String
        Dim doneCount As Integer
        Try
            ' An empty LastSheetName gets one retry after ReleaseAppState; if it is still empty,
            ' the form closes and the ZCTIP dialog is shown instead of processing.
            If ExcelExport.AddinGlobals.LastSheetName = "" Then
                ReleaseAppState()
                If ExcelExport.AddinGlobals.LastSheetName = "" Then
                    Me.Close()
                    Dim tip As New ZCTIP
                    tip.ShowDialog()
                    Exit Sub
                End If
            End If

            If ExcelExport.AddinGlobals.LastSheetName <> "" Then
                ' The handler stops when no printers are installed, even for PDF export.
                If GetInstalledPrinters().Count = 0 Then
                    MsgBox(ResourceStrings.StringTable.GetString(215398), MsgBoxStyle.Information, GetResourceString(380))
                    Exit Sub
                End If

                isExport = False
                ' Export mode is chosen by reading a property of the sender, named by a resource
                ' string, and comparing it with another resource string, so a single handler
                ' serves both buttons.
                If CallByName(sender, CStr(GetResourceString(43576)), CallType.Get) = ResourceStrings.StringTable.GetString(1744) Then
                    isExport = True
                End If

                ' With 3 in NumericUpDown1, every file is printed in three passes of one copy
                ' each; with ExportModeAltRadio checked and 3 in NumericUpDown2, it is one pass
                ' whose PrintOut asks for three copies.
                rounds = CInt(NumericUpDown1.Value)
                copies = 1
                If ExportModeAltRadio.Checked Then
                    rounds = 1
                    copies = CInt(NumericUpDown2.Value)
                End If

                outDir = ""
                If DG.Rows.Count = 0 Then
                    MsgBox(GetResourceString(215446), MsgBoxStyle.Information, GetResourceString(380))
                    Exit Sub
                End If

                If isExport Then
                    ' Export always runs a single pass, whatever the round count.
                    rounds = 1
                    If Not cPDFpath.Checked Then
                        odialog = New FolderBrowserDialog
                        odialog.Description = ResourceStrings.StringTable.GetString(187902)
                        odialog.ShowNewFolderButton = True
                        ' The form is hidden while the folder dialog is open; cancelling or
                        ' getting an empty path re-shows it and aborts.
                        Me.Hide()
                        If odialog.ShowDialog() = DialogResult.OK Then
                            outDir = odialog.SelectedPath
                        End If
                        If outDir = "" Then
                            Me.Show()
                            Exit Sub
                        End If
                        Me.Show()
                        ' A trailing separator is ensured so that file names can be appended
                        ' directly to outDir.
                        If Strings.Right(outDir, 1) <> ResourceStrings.StringTable.GetString(400) Then
                            outDir = outDir & CStr(GetResourceString(400))
                        End If
                    End If
                End If

                anyDone = False
                If _wordApp Is Nothing Then
                    _wordApp = New Word.Application
                End If
                ' Word runs hidden; an instance left from an earlier run is reused rather than
                ' replaced.
                _wordApp.Visible = False
                _wordApp.ScreenUpdating = True
                pdfDoc = Nothing
                hideRevisions = HideRevisionsCheckBox.Checked
                fileName = ""
                folder = ""
                ' The grid is locked during the run so rows cannot change under the index loop;
                ' both exit paths unlock it.
                DG.Enabled = False
                isTarget = False
                lowerName = ""
                doneCount = 0

                For round As Integer = 1 To rounds
                    For i As Integer = 0 To DG.Rows.Count - 1
                        isTarget = False
                        ' Selecting the row and pumping messages shows which file is being
                        ' processed.
                        DG.Rows(i).Selected = True
                        Me.Show()
                        Application.DoEvents()

                        folder = CStr(DG.Item(0, i).Value)
                        ' An empty folder cell stays empty, so the file name alone is passed to
                        ' Word.
                        If folder <> "" AndAlso Strings.Right(folder, 1) <> ResourceStrings.StringTable.GetString(400) Then
                            folder = folder & ResourceStrings.StringTable.GetString(400)
                        End If
                        fileName = CStr(DG.Item(1, i).Value)
                        lowerName = LCase(fileName)

                        ' Names starting with the two-character prefix from resource 16850 are
                        ' skipped entirely.
                        If Strings.Left(lowerName, 2) <> ResourceStrings.StringTable.GetString(16850) Then
                            If ExcelExport.AddinGlobals.IsWpsHost Then
                                ' Under WPS, two extensions are accepted. The Left(Right(...,5),4)
                                ' test matches a name whose last five characters begin with the
                                ' accepted four-character ending, i.e. one extra trailing
                                ' character.
                                If Strings.Right(lowerName, 4) = ResourceStrings.StringTable.GetString(41828) Or Strings.Right(lowerName, 4) = ResourceStrings.StringTable.GetString(41840) Or Strings.Left(Strings.Right(lowerName, 5), 4) = ResourceStrings.StringTable.GetString(41840) Then
                                    isTarget = True
                                End If
                            Else
                                If Strings.Right(lowerName, 4) = CStr(GetResourceString(41840)) Or Strings.Left(Strings.Right(lowerName, 5), 4) = ResourceStrings.StringTable.GetString(41840) Then
                                    isTarget = True
                                End If
                            End If

                            If isTarget Then
                                Try
                                    ' The file is opened read-only (third argument). If that
                                    ' throws, it is reopened through a protected-view window and
                                    ' Edit is called, and the resulting active document is used.
                                    pdfDoc = _wordApp.Documents.Open(folder & fileName, , True)
                                Catch ex As Exception
                                    _wordApp.ProtectedViewWindows.Open(folder & fileName)
                                    _wordApp.ActiveProtectedViewWindow.Edit()
                                    pdfDoc = _wordApp.ActiveDocument
                                End Try

                                If hideRevisions Then
                                    If pdfDoc IsNot Nothing Then
                                        不显示修订标记(_wordApp.ActiveWindow.View)
                                    End If
                                End If

                                If isExport Then
                                    ' The PDF goes beside the source file when cPDFpath is
                                    ' checked, otherwise into the chosen folder; pdfDoc.Path gets
                                    ' its separator added on the next line.
                                    savePath = CStr(IIf(cPDFpath.Checked, pdfDoc.Path, outDir))
                                    If Strings.Right(savePath, 1) <> CStr(GetResourceString(400)) Then
                                        savePath = savePath & ResourceStrings.StringTable.GetString(400)
                                    End If
                                    ' The output name is the source base name plus the suffix from
                                    ' resource 25184.
                                    pdfDoc.ExportAsFixedFormat(savePath & ExcelExport.AddinGlobals.GetBaseName(pdfDoc.Name) & ResourceStrings.StringTable.GetString(25184), Word.WdExportFormat.wdExportFormatPDF)
                                Else
                                    ' The eighth PrintOut argument is the copy count. A page range
                                    ' from TextBox1 is used only when "print all" is off and the
                                    ' box is non-empty; otherwise the whole document prints.
                                    If PrintAllRadio.Checked Then
                                        pdfDoc.PrintOut(, , , , , , , copies)
                                    ElseIf TextBox1.Text <> "" Then
                                        pdfDoc.PrintOut(, , Word.WdPrintOutRange.wdPrintRangeOfPages, , , , , copies, TextBox1.Text)
                                    Else
                                        pdfDoc.PrintOut(, , , , , , , copies)
                                    End If
                                End If

                                anyDone = True
                                doneCount += 1
                                ' The document is closed without saving, so revision-view changes
                                ' or a protected-view edit never reach the file.
                                pdfDoc.Close(False)
                            End If
                        End If
                    Next
                Next

                DG.Enabled = True
                ' Alerts are silenced before Quit so no save prompt blocks the hidden instance;
                ' clearing the field forces a new instance on the next click.
                _wordApp.DisplayAlerts = Word.WdAlertLevel.wdAlertsNone
                _wordApp.Quit()
                _wordApp = Nothing

                If isExport Then
                    If anyDone Then
                        If Not cPDFpath.Checked Then
                            ' The output folder is opened only when files were exported to a
                            ' folder chosen in the dialog.
                            Process.Start(outDir)
                        End If
                    End If
                    ' The message shows the processed count, or a "none" message from a separate
                    ' resource when nothing qualified.
                    MsgBox(IIf(anyDone, doneCount & ResourceStrings.StringTable.GetString(215478), GetResourceString(215508)), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                Else
                    MsgBox(IIf(anyDone, doneCount & CStr(GetResourceString(215532)), ResourceStrings.StringTable.GetString(215556)), MsgBoxStyle.Information, GetResourceString(380))
                End If
            End If
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
            DG.Enabled = True
            ' On any failure, Word is quit without saving. Errors from Quit itself are ignored so
            ' the field is still cleared.
            If _wordApp IsNot Nothing Then
                Try
                    _wordApp.DisplayAlerts = Word.WdAlertLevel.wdAlertsNone
                    _wordApp.Quit(Word.WdSaveOptions.wdDoNotSaveChanges)
                Catch
                End Try
                _wordApp = Nothing
            End If
        End Try
    End Sub

End Class
End Namespace
