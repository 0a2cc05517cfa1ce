' Converts a batch of Word documents to Excel workbooks by way of HTML. Start_Click gathers the
' files, starts one hidden Word instance and hands it to Doc2xlsX for each file, counting
' successes for a final summary. Doc2xlsX has Word save the document as HTML, marks long numeric
' texts in that HTML, opens it in the add-in's shared Excel instance and saves a workbook beside
' the source. The new workbook gets a name that no existing file or open workbook uses. The
' isClosing flag is set when the form closes and lets the loop stop between files.
Imports System.IO
Imports System.Text
Imports Excel = Microsoft.Office.Interop.Excel
Imports Word = Microsoft.Office.Interop.Word

Namespace EXCEL必备工具箱
Public Class Word2Excel

    Private firstRun As Object = True
    ''' <summary>
    ''' 窗体是否正在关闭
    ''' </summary>
    Private isClosing As Boolean = False

    ''' <summary>
    ''' Only raises the flag. The conversion loop polls it after each DoEvents call, so a close
    ''' request is acted on before the next file starts.
    ''' </summary>
    Private Sub w2e_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        isClosing = True
    End Sub

    ''' <summary>
    ''' Passing True locks the options group and the start button and shows the progress bar for a
    ''' run. False restores them. Label1 is hidden in both cases.
    ''' </summary>
    Private Sub Clz(Optional a As Boolean = False)
        GroupBox1.Enabled = Not a
        ProgressBar1.Visible = a
        Label1.Visible = False
        Button1.Enabled = Not a
    End Sub

    Private Sub Help_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ExcelExport.AddinGlobals.ShowHelp(Me)
    End Sub

    Private Sub Exit_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' The Czml option is only meaningful when a folder is chosen, so it is disabled while single
    ''' files are selected.
    ''' </summary>
    Private Sub Radio_CheckedChanged(sender As Object, e As EventArgs) Handles RadioFold.CheckedChanged, Radiofiles.CheckedChanged
        If Radiofiles.Checked Then
            Czml.Enabled = False
        Else
            Czml.Enabled = True
        End If
    End Sub

    Private Sub Start_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim okCount As Integer
        Dim AudioApp As Word.Application = Nothing
        Dim msgs As String
        Try
            ' Czml is passed whatever the mode, so SelectFiles receives it even when the option is
            ' greyed out.
            Dim files As List(Of String) = Validation.ExcelHelper.SelectFiles(RadioFold.Checked, Czml.Checked, ResourceStrings.StringTable.GetString(16752), "", ResourceStrings.StringTable.GetString(51370), ResourceStrings.StringTable.GetString(51402))

            '如果为0，停止。
            If files.Count = 0 Then
                MsgBox(ResourceStrings.StringTable.GetString(51456), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                Exit Sub
            End If
            Me.Refresh()
            okCount = 0
            ' Toggling TopMost and refreshing brings the form to the front and then releases it,
            ' so Word starting up does not leave the form hidden behind other windows.
            Me.TopMost = True
            Me.Refresh()
            Me.TopMost = False
            Label1.Visible = True
            AudioApp = New Word.Application
            AudioApp.Visible = False
            Label1.Visible = False
            Me.TopMost = True
            Me.Refresh()
            Me.TopMost = False
            ProgressBar1.Maximum = files.Count
            ProgressBar1.Value = 0
            Clz(True)
            ' The bar is advanced before each file is processed, so it already reads 1 of N while
            ' the first file is being converted.
            For i As Integer = 0 To files.Count - 1
                ProgressBar1.Value = ProgressBar1.Value + 1
                Application.DoEvents()
                ' On a close request, Excel's screen updating, alerts and link prompts are
                ' switched back on and Word is quit before returning. The summary message is
                ' skipped on this path.
                If isClosing Then
                    Try
                        ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                        ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
                        ExcelExport.AddinGlobals.ExcelApp.AskToUpdateLinks = True
                        AudioApp.Quit()
                        AudioApp = Nothing
                        Exit Sub
                    Catch ex As Exception
                    End Try
                End If
                ' One Word instance serves every file. Doc2xlsX returns False on any failure, so
                ' failures only lower okCount.
                If Doc2xlsX(files(i), AudioApp) Then
                    okCount = okCount + 1
                End If
            Next

            Try
                AudioApp.Quit()
                AudioApp = Nothing
            Catch ex As Exception
            End Try
            Clz(False)
            msgs = ""
            ' The failure count is added only when it is non-zero. For example, 5 files with 3
            ' converted appends a part built around the number 2.
            If files.Count - okCount > 0 Then
                msgs = ResourceStrings.StringTable.GetString(51494) & (files.Count - okCount) & ResourceStrings.StringTable.GetString(51508)
            End If
            MsgBox(String.Format(ResourceStrings.StringTable.GetString(51528) & msgs, okCount), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
        Catch ex As Exception
            ' Any unexpected error skips the summary, and Excel's saved state is restored instead.
            ExcelExport.AddinGlobals.RestoreExcelState()
        End Try
    End Sub

    ''' <summary>
    ''' The workbook path is the source path with a resource extension. Excel's own HTML import does
    ''' the table layout. Returns True only after the workbook is saved and the temporary HTML is
    ''' removed.
    ''' </summary>
    Private Function Doc2xlsX(docFile As String, ByRef AudioApp As Word.Application) As Boolean
        Dim xlsxFile, htmlFile, html As String
        Dim tagStart, tagEnd As Integer
        Dim positions As List(Of Integer)
        Dim wb3 As Excel.Workbook = Nothing
        Dim filesFolder As String
        Dim baseName As String
        Dim num As Integer
        Dim cellText As String
        Doc2xlsX = False
        Try
            ' Names of open workbooks are collected because Excel cannot open a second workbook
            ' with the same name, even if that file is not yet on disk.
            Dim openBooks As New List(Of String)
            For i As Integer = 1 To ExcelExport.AddinGlobals.ExcelApp.Workbooks.Count
                openBooks.Add(ExcelExport.AddinGlobals.ExcelApp.Workbooks(i).Name)
            Next

            xlsxFile = ExcelExport.AddinGlobals.ChangeKZM(docFile, ResourceStrings.StringTable.GetString(24422))
            If File.Exists(xlsxFile) OrElse openBooks.Contains(Path.GetFileName(xlsxFile)) Then
                ' Drops the last five characters to get the stem. Numbering starts at 2 and tries
                ' stem, separator, 2, extension, then 3, and so on, until neither a file nor an
                ' open workbook has that name.
                baseName = Strings.Left(xlsxFile, Len(xlsxFile) - 5)
                num = 1
                Do While File.Exists(xlsxFile) OrElse (openBooks IsNot Nothing AndAlso openBooks.Contains(Path.GetFileName(xlsxFile)))
                    num = num + 1
                    xlsxFile = baseName & ResourceStrings.StringTable.GetString(26536) & num & ResourceStrings.StringTable.GetString(24422)
                Loop
            End If
            openBooks.Clear()

            htmlFile = ExcelExport.AddinGlobals.ChangeKZM(docFile, ResourceStrings.StringTable.GetString(51586))
            Me.TopMost = True
            Me.Refresh()
            ' Makes sure Word has at least one document before the source file is opened.
            If AudioApp.Documents.Count = 0 Then
                AudioApp.Documents.Add()
            End If
            ' The third argument opens the source read-only, so it is never modified. It is closed
            ' without saving right after the HTML export.
            Dim doc As Word.Document = AudioApp.Documents.Open(docFile, , True)
            Me.TopMost = True
            Me.Refresh()
            Me.TopMost = False
            doc.SaveAs2(htmlFile, Word.WdSaveFormat.wdFormatHTML)
            doc.Close(False)

            html = File.ReadAllText(htmlFile, Encoding.GetEncoding(ResourceStrings.StringTable.GetString(1274)))
            tagStart = 0
            tagEnd = 0
            positions = New List(Of Integer)
            ' Scans one character at a time for a start marker and the next end marker. Each text
            ' found between them is checked, then both positions are reset to look for the next
            ' pair.
            For k As Integer = 1 To Len(html)
                If tagStart = 0 Then
                    If Mid(html, k, 1) = ResourceStrings.StringTable.GetString(26838) Then
                        tagStart = k
                    End If
                ElseIf tagEnd = 0 Then
                    If Mid(html, k, 1) = ResourceStrings.StringTable.GetString(26832) Then
                        tagEnd = k
                        cellText = Mid(html, tagStart + 1, tagEnd - tagStart - 1)
                        ' Only texts of 12 or more characters that IsNumeric accepts, and that
                        ' lack a given resource substring, are recorded, by the position of their
                        ' start marker.
                        If Len(cellText) > 11 AndAlso IsNumeric(cellText) AndAlso Not cellText.Contains(ResourceStrings.StringTable.GetString(16858)) Then
                            positions.Add(tagStart)
                        End If
                        tagStart = 0
                        tagEnd = 0
                    End If
                End If
            Next
            If positions.Count > 0 Then
                ' Inserting from the last position back keeps the earlier positions valid. For
                ' example, with positions 10 and 40, inserting at 40 first leaves 10 untouched.
                ' Strings.Left keeps the start marker, so the insert lands right after it.
                For j As Integer = positions.Count - 1 To 0 Step -1
                    html = Strings.Left(html, positions(j)) & ResourceStrings.StringTable.GetString(21076) & Strings.Right(html, Len(html) - positions(j))
                Next
            End If
            File.WriteAllText(htmlFile, html, Encoding.GetEncoding(ResourceStrings.StringTable.GetString(1274)))

            Me.TopMost = True
            Me.Refresh()
            wb3 = ExcelExport.AddinGlobals.ExcelApp.Workbooks.Open(htmlFile)
            Me.TopMost = True
            Me.Refresh()
            Me.TopMost = False
            ' The Replace runs over the whole active sheet, and only when markers were inserted.
            If positions.Count > 0 Then
                CType(wb3.ActiveSheet, Excel.Worksheet).Cells.Replace(ResourceStrings.StringTable.GetString(21076), ResourceStrings.StringTable.GetString(21076), Excel.XlLookAt.xlPart)
            End If
            wb3.SaveAs(xlsxFile, Excel.XlFileFormat.xlOpenXMLWorkbook, , , , , Excel.XlSaveAsAccessMode.xlNoChange)
            File.Delete(htmlFile)
            ' Removes the companion folder that sits next to the HTML file. Its path is the HTML
            ' path without its last four characters, plus a resource suffix.
            filesFolder = Strings.Left(htmlFile, Len(htmlFile) - 4) & ResourceStrings.StringTable.GetString(51598)
            If Directory.Exists(filesFolder) Then
                My.Computer.FileSystem.DeleteDirectory(filesFolder, FileIO.DeleteDirectoryOption.DeleteAllContents)
            End If
            wb3.Close(False)
            Doc2xlsX = True
        Catch ex As Exception
            ' Cleanup happens only if the workbook was opened. A failure earlier, during the Word
            ' export, leaves any HTML file in place.
            If wb3 IsNot Nothing AndAlso Not Doc2xlsX Then
                Try
                    wb3.Close(False)
                Catch ex2 As Exception
                End Try
                Try
                    If File.Exists(htmlFile) Then
                        File.Delete(htmlFile)
                    End If
                Catch ex3 As Exception
                End Try
            End If
            ExcelExport.AddinGlobals.RestoreExcelState()
        End Try
    End Function

    Private Sub Word2Excel_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = ExcelExport.AddinGlobals.GetFormIcon(Me)
    End Sub
End Class
End Namespace
