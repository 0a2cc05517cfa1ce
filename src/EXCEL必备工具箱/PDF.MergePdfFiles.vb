' Merges a list of PDF and image files into one PDF and lets the user pick a default output
' folder. The list comes either from the caller or from a file picker. The user then reorders it
' in a PdfToolsForm. Pages are copied into a temporary PDF, and each image is first turned into
' its own one-page PDF. A save dialog then chooses where that temporary file is copied. The output
' folder is stored under the key returned by resource 17186, which both methods read and write.
' The `_stopRequested` flag and `ProgressBar1` tie the merge loop to the form's controls.
Imports System.IO

Namespace EXCEL必备工具箱
Partial Public Class PDF
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 合并PDF
    ''' </summary>
    Private Sub MergePdfFiles(ByVal a As Boolean, ByRef b As List(Of String), ByVal e As Boolean)
        ' MergedCount counts the sources whose pages were all imported. It decides whether
        ' Document is closed on a stop and whether the save step runs at all.
        Dim MergedCount As Integer
        Dim StrFiles() As String
        Dim SortForm As PdfToolsForm
        Dim StrOutPutFIlePath As String
        Dim Document As iTextSharp.text.Document
        Dim Copy As iTextSharp.text.pdf.PdfCopy
        Dim strFilePath As String
        Dim LastIndex As Integer
        Dim IsPicture As Boolean
        Dim TempPdfPath As String
        Dim TotalPage As Integer
        Dim StrFileName As String
        Dim CommonDialog1Save As SaveFileDialog
        Dim Writer As iTextSharp.text.pdf.PdfWriter
        Dim ImportPage As iTextSharp.text.pdf.PdfImportedPage
        Dim InitialDirect As String
        Dim PicImage As iTextSharp.text.Image
        Dim OpReader As iTextSharp.text.pdf.PdfReader
        Dim FInfo As FileInfo
        Try
            ' When a is False, the caller's list is replaced through ByRef by the user's
            ' selection. Nothing means the picker was cancelled, and an empty list shows a message
            ' and stops.
            If Not a Then
                b = Validation.ExcelHelper.SelectFiles(SecondRadio.Checked, OptionCheck.Checked, CStr(LoadResourceText(88964)), "", CStr(LoadResourceText(28018)), CStr(LoadResourceText(24354)))
                If b Is Nothing Then
                    Me.Activate()
                    Return
                End If
                If b.Count = 0 Then
                    MsgBox(ResourceStrings.StringTable.GetString(89008), MsgBoxStyle.Information, LoadResourceText(380))
                    Return
                End If
            End If

            Me.Activate()
            MergedCount = 0
            ' StrFiles is sized to the selection so that CopyTo can later overwrite it in the
            ' order the user chose in the sort form.
            StrFiles = b.ToArray()
            SortForm = New PdfToolsForm()
            CType(GetPdfHbsxList(SortForm), ListBox).Items.AddRange(b.ToArray())
            SortForm.ShowDialog()
            ' If the sort form reports IsSelectionDirty, the merge is abandoned before any output
            ' is created.
            If SortForm.IsSelectionDirty Then Return
            CType(GetPdfHbsxList(SortForm), ListBox).Items.CopyTo(StrFiles, 0)
            SortForm.Dispose()

            ' The merge is written to a fixed name in the temp folder. An old copy is deleted
            ' first, and a failed delete is ignored because FileMode.Create truncates the file
            ' anyway.
            StrOutPutFIlePath = Path.GetTempPath() & CStr(LoadResourceText(89062))
            Try
                If File.Exists(StrOutPutFIlePath) Then File.Delete(StrOutPutFIlePath)
            Catch ex As Exception
            End Try

            Document = New iTextSharp.text.Document()
            Copy = New iTextSharp.text.pdf.PdfCopy(Document, New FileStream(StrOutPutFIlePath, FileMode.Create))
            ' PdfCopy needs the document open before any page is added.
            Document.Open()
            ProgressBar1.Maximum = b.Count
            ProgressBar1.Value = 0
            SetControlsEnabled(True)
            strFilePath = ""
            OpReader = Nothing
            LastIndex = b.Count - 1

            For i As Integer = 0 To LastIndex
                ProgressBar1.Value += 1
                ' DoEvents lets the stop control set `_stopRequested` mid-loop. A stop restores
                ' Excel's screen updating and alert flags, re-enables the controls, and closes
                ' Document only if something was merged.
                Application.DoEvents()
                If _stopRequested Then
                    ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                    ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
                    ExcelExport.AddinGlobals.ExcelApp.AskToUpdateLinks = True
                    _stopRequested = False
                    SetControlsEnabled(False)
                    If MergedCount > 0 Then Document.Close()
                    Return
                End If

                strFilePath = StrFiles(i)
                FInfo = New FileInfo(strFilePath)
                ' Missing or zero-length files are skipped silently and are not counted.
                If Not FInfo.Exists OrElse FInfo.Length = 0 Then Continue For

                ' Any path not ending in the extension from resource 25184 is treated as an image.
                IsPicture = Not strFilePath.ToLower().EndsWith(CStr(LoadResourceText(25184)))
                TempPdfPath = Path.GetTempPath() & ResourceStrings.StringTable.GetString(89082)

                If IsPicture Then
                    PicImage = iTextSharp.text.Image.GetInstance(strFilePath)
                    If PicImage Is Nothing Then Continue For
                    If File.Exists(TempPdfPath) Then File.Delete(TempPdfPath)
                    ' The page is exactly the image's size with zero margins, and the image is
                    ' placed at the origin. An 800×600 image therefore becomes one 800×600 page
                    ' filled by the picture.
                    Dim ImageDocument As New iTextSharp.text.Document(New iTextSharp.text.Rectangle(PicImage.Width, PicImage.Height), 0.0F, 0.0F, 0.0F, 0.0F)
                    Writer = iTextSharp.text.pdf.PdfWriter.GetInstance(ImageDocument, New FileStream(TempPdfPath, FileMode.Create))
                    ImageDocument.Open()
                    PicImage.SetAbsolutePosition(0.0F, 0.0F)
                    ImageDocument.Add(PicImage)
                    ImageDocument.Close()
                    Writer.Close()
                    ' Pointing strFilePath at the temp PDF lets the import code below handle
                    ' images and PDFs the same way.
                    strFilePath = TempPdfPath
                End If

                Try
                    OpReader = Nothing
                    OpReader = New iTextSharp.text.pdf.PdfReader(strFilePath)
                    TotalPage = OpReader.NumberOfPages
                    ' PdfReader numbers pages from 1. A 3-page source appends pages 1, 2 and 3
                    ' after everything imported so far.
                    For j As Integer = 1 To TotalPage
                        ImportPage = Copy.GetImportedPage(OpReader, j)
                        Copy.AddPage(ImportPage)
                    Next
                    OpReader.Close()
                    MergedCount += 1
                Catch ex As Exception
                    ' The reader is closed on failure as well. When Err reports number 5, a
                    ' message naming the file is shown. Any other error goes to ReportError, and
                    ' the loop moves on to the next file.
                    If OpReader IsNot Nothing Then OpReader.Close()
                    If Err.Number = 5 Then
                        MsgBox(strFilePath & ResourceStrings.StringTable.GetString(89114), MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(380))
                    Else
                        ExcelExport.AddinGlobals.ReportError()
                    End If
                End Try

                ' Every image reuses the same temp name, so it is removed after each use.
                If IsPicture AndAlso File.Exists(TempPdfPath) Then File.Delete(TempPdfPath)
            Next

            ' Closing the document finishes the temp PDF before it is copied. If nothing was
            ' merged, no save dialog appears.
            Document.Close()
            SetControlsEnabled(False)
            If MergedCount <= 0 Then Return

            StrFileName = ResourceStrings.StringTable.GetString(21076)
            CommonDialog1Save = New SaveFileDialog
            ' The dialog opens in the stored folder if it still exists. The chosen file's parent
            ' folder is then stored back under the same key.
            InitialDirect = CStr(GetPathValue(LoadResourceText(17186)))
            If My.Computer.FileSystem.DirectoryExists(InitialDirect) Then CommonDialog1Save.InitialDirectory = InitialDirect
            CommonDialog1Save.Filter = ResourceStrings.StringTable.GetString(89162)
            CommonDialog1Save.Title = ResourceStrings.StringTable.GetString(89202)
            Me.Refresh()
            If CommonDialog1Save.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
                Me.Activate()
                Return
            End If

            StrFileName = CommonDialog1Save.FileName
            CopyText(LoadResourceText(17186), ExcelExport.AddinGlobals.GetParentPath(StrFileName))
            Me.Activate()
            If StrFileName = "" Then Return
            ' The extension check lowercases the name, so "Out.PDF" is kept as-is while "Out" gets
            ' the extension from resource 25196 appended.
            If Not StrFileName.ToLower().EndsWith(ResourceStrings.StringTable.GetString(25196)) Then
                StrFileName = StrFileName & CStr(LoadResourceText(25196))
            End If
            ' An existing file at the chosen path is overwritten.
            File.Copy(StrOutPutFIlePath, StrFileName, True)
            Me.Refresh()
            ' MergedCount fills the format placeholder. When e is True, extra text from resource
            ' 89282 is appended to the message.
            MsgBox(String.Format(CStr(ResourceStrings.StringTable.GetString(89236) & IIf(e, ResourceStrings.StringTable.GetString(89282), "")), MergedCount), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

    ''' <summary>
    ''' The folder dialog starts in the path box's folder when that folder exists, and otherwise in
    ''' the stored folder.
    ''' </summary>
    Private Sub InitialDirect_Click(sender As Object, e As EventArgs)
        Dim CurrentPath As String
        Dim FBD_1 As FolderBrowserDialog
        Try
            Dim InitialDirect As String = ""
            CurrentPath = ""
            FBD_1 = New FolderBrowserDialog

            If PathTextBox.Text <> "" Then
                If My.Computer.FileSystem.DirectoryExists(GetPathTextBox(Me).Text) Then
                    FBD_1.SelectedPath = GetPathTextBox(Me).Text
                    CurrentPath = PathTextBox.Text
                End If
            End If

            If CurrentPath = "" Then
                If My.Computer.FileSystem.DirectoryExists(CStr(GetPathValue(LoadResourceText(17186)))) Then
                    FBD_1.SelectedPath = CStr(GetPathValue(ResourceStrings.StringTable.GetString(17186)))
                End If
            End If

            If FBD_1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub

            InitialDirect = FBD_1.SelectedPath
            PathTextBox.Text = InitialDirect
            ' The chosen folder is shown in the box, saved under the setting key from resource
            ' 88664, and also stored under the key from resource 17186 that the merge's save
            ' dialog reads.
            ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(88664), InitialDirect)
            CopyText(ResourceStrings.StringTable.GetString(17186), InitialDirect)
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

End Class
End Namespace
