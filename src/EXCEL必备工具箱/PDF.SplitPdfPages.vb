' Splits each chosen PDF into single-page PDF files written beside the source, and lets the user
' pick a folder for a text box. The splitter either asks for files itself or takes a
' caller-supplied list, walks files and pages while pumping UI events so a stop flag can end the
' run, and reports how many files and pages it produced. The folder picker seeds its dialog from
' the text box or a stored path, and on confirmation writes the choice back to the box and to
' saved settings.
Imports System.IO

Namespace EXCEL必备工具箱
    Partial Public Class PDF
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' When skipSelection is False, the caller's list is replaced through ByRef by the user's
        ''' selection; otherwise files must already hold paths. fileCount counts source files
        ''' finished without a stop, and outputCount counts every page file written.
        ''' </summary>
        Private Sub MergePdfFiles(skipSelection As Boolean, ByRef files As List(Of String))
            Dim fileCount As Integer, outputCount As Integer, i As Integer, filePath As String
            Dim pageIndex As Integer
            Dim outputFilePath As String
            Dim document As iTextSharp.text.Document
            Dim replaceAll As Boolean
            Dim reader As iTextSharp.text.pdf.PdfReader
            Dim outputStream As FileStream
            Dim page As iTextSharp.text.pdf.PdfImportedPage
            Try
                If skipSelection = False Then
                    ' Nothing means the dialog was cancelled, and an empty list brings an
                    ' information message; either way the run ends before any control is disabled.
                    files = Validation.ExcelHelper.SelectFiles(RadioButton2.Checked, OptionCheck.Checked, ResourceStrings.StringTable.GetString(16782), "", ResourceStrings.StringTable.GetString(28018), ResourceStrings.StringTable.GetString(24354))
                    If files Is Nothing Then
                        Me.Activate()
                        Exit Sub
                    End If
                    If files.Count = 0 Then
                        MsgBox(ResourceStrings.StringTable.GetString(89750), MsgBoxStyle.Information, LoadResourceText(380))
                        Exit Sub
                    End If
                End If

                Me.Activate()
                fileCount = 0
                outputCount = 0
                ' Progress advances once per source file, not per page, so a 3-file run has
                ' Maximum 3 whatever the page counts.
                ProgressBar1.Maximum = files.Count
                ProgressBar1.Value = 0
                SetControlsEnabled(True)
                ' Once the user agrees to overwrite one existing file, replaceAll stays True for
                ' the rest of the run, so later collisions in any file are overwritten without
                ' asking.
                replaceAll = False

                For i = 0 To files.Count - 1
                    ProgressBar1.Value = ProgressBar1.Value + 1
                    ' DoEvents lets a click elsewhere set _stopRequested, which is checked only
                    ' between source files. Stopping restores Excel's screen updating, alerts and
                    ' link prompts, clears the flag and skips the summary.
                    Application.DoEvents()
                    If _stopRequested Then
                        ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                        ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
                        ExcelExport.AddinGlobals.ExcelApp.AskToUpdateLinks = True
                        _stopRequested = False
                        SetControlsEnabled(False)
                        Exit Sub
                    End If
                    filePath = files(i)
                    reader = Nothing
                    document = Nothing
                    outputStream = Nothing
                    ' Each file gets its own Try, so one unreadable PDF does not end the whole
                    ' run.
                    Try
                        reader = New iTextSharp.text.pdf.PdfReader(filePath)
                        For pageIndex = 1 To reader.NumberOfPages
                            ' A fresh document per page, sized from the page including its
                            ' rotation, keeps rotated pages in their shape.
                            document = New iTextSharp.text.Document(reader.GetPageSizeWithRotation(pageIndex))
                            ' The name joins the source base name, a resource string, the 1-based
                            ' page number and a second resource string in the source folder; for
                            ' C:\a\r.pdf page 3 it starts C:\a\r and puts 3 after the first
                            ' string.
                            outputFilePath = Path.Combine(Path.GetDirectoryName(filePath), Path.GetFileNameWithoutExtension(filePath) & ResourceStrings.StringTable.GetString(26536) & pageIndex & ResourceStrings.StringTable.GetString(25184))

                            If File.Exists(outputFilePath) Then
                                If Not replaceAll Then
                                    If MsgBox(ResourceStrings.StringTable.GetString(89794) & outputFilePath & ResourceStrings.StringTable.GetString(89806), MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                                        replaceAll = True
                                    Else
                                        ' Declining closes the reader, sets the stop flag and
                                        ' leaves the page loop; the flag keeps this file out of
                                        ' fileCount and makes the next outer pass end the run.
                                        reader.Close()
                                        _stopRequested = True
                                        SetControlsEnabled(False)
                                        Exit For
                                    End If
                                End If
                            End If

                            ' FileMode.Create overwrites an existing file, which is why the
                            ' existence check comes first.
                            outputStream = New FileStream(outputFilePath, FileMode.Create)
                            Dim pdfWriter As New iTextSharp.text.pdf.PdfCopy(document, outputStream)
                            document.Open()
                            page = pdfWriter.GetImportedPage(reader, pageIndex)
                            pdfWriter.AddPage(page)
                            ' outputCount rises only after the document is closed and the
                            ' single-page file finished.
                            document.Close()
                            outputCount = outputCount + 1
                        Next
                        reader.Close()
                        If Not _stopRequested Then
                            fileCount = fileCount + 1
                        End If
                    Catch ex As Exception
                        ' Error number 5 shows a message naming the failing file; any other error
                        ' restores Excel state instead, and the loop goes on to the next file.
                        If Err.Number <> 5 Then
                            AddinGlobals.RestoreExcelState()
                        Else
                            MsgBox(filePath & CStr(LoadResourceText(89900)), MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(380))
                        End If
                        ' Cleanup tolerates failure at any step: the document close has its own
                        ' empty Catch, and the stream and reader are closed only if they were
                        ' created.
                        If document IsNot Nothing AndAlso document.IsOpen() Then
                            Try
                                document.Close()
                            Catch
                            End Try
                        End If
                        If outputStream IsNot Nothing Then outputStream.Close()
                        If reader IsNot Nothing Then reader.Close()
                    End Try
                Next

                SetControlsEnabled(False)
                ' No summary appears when no file was fully processed.
                If fileCount > 0 Then
                    MsgBox(String.Format(ResourceStrings.StringTable.GetString(89948), fileCount, outputCount), MsgBoxStyle.Information, LoadResourceText(380))
                End If

            Catch ex As Exception
                ExcelExport.AddinGlobals.ReportError()
            End Try
        End Sub

        Private Sub OnFolderLinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
            '选择文件夹
            Dim FolderBrowserDialog2 As FolderBrowserDialog

            Try
                Dim FolderName As String = ""
                Dim currentPath As String = ""
                FolderBrowserDialog2 = New FolderBrowserDialog

                ' The text box path wins when it names an existing directory; only otherwise is
                ' the stored path tried, so the dialog may open with no preset folder.
                If PictureTextBox.Text <> "" Then
                    If My.Computer.FileSystem.DirectoryExists(PictureTextBox.Text) Then
                        FolderBrowserDialog2.SelectedPath = PictureTextBox.Text
                        currentPath = PictureTextBox.Text
                    End If
                End If

                If currentPath = "" Then
                    If My.Computer.FileSystem.DirectoryExists(CStr(GetPathValue(LoadResourceText(17186)))) Then
                        FolderBrowserDialog2.SelectedPath = CStr(GetPathValue(ResourceStrings.StringTable.GetString(17186)))
                    End If
                End If

                ' Cancelling changes nothing; on OK the folder goes into the text box and is
                ' stored both as a saved setting and through CopyText.
                If FolderBrowserDialog2.ShowDialog() = DialogResult.OK Then
                    FolderName = FolderBrowserDialog2.SelectedPath
                    PictureTextBox.Text = FolderName
                    ExcelExport.AddinGlobals.SaveSetting(CStr(LoadResourceText(88684)), FolderName)
                    CopyText(ResourceStrings.StringTable.GetString(17186), FolderName)
                End If
            Catch ex As Exception
                ExcelExport.AddinGlobals.ReportError()
            End Try
        End Sub
    End Class
End Namespace
