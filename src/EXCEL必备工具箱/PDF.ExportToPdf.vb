' Converts each image file in a list into its own single-page PDF, with the page sized to the
' image, and writes the PDFs into the folder entered in PictureTextBox. When it is not called for
' merging, it first replaces the list with files the user selects. The progress bar advances once
' per item, and DoEvents lets a stop flag end the loop early. At the end it reports how many PDFs
' were written; any exception restores the Excel state and shows the error message.
Imports System.IO
Imports iTextSharp.text.pdf

Namespace EXCEL必备工具箱
    Partial Public Class PDF
        Inherits Form

        Private Sub ExportToPdf(ByVal PDF多文件合并 As Boolean, ByRef 路径数组 As List(Of String))
            Dim saveFilesPath As String
            Dim 成功数 As Integer
            Try
                ' When PDF多文件合并 is True, the caller's list is used unchanged. Otherwise the list
                ' is replaced by the selection, and because it is ByRef the caller sees the new
                ' list. Nothing exits quietly, and an empty list shows a message.
                If Not PDF多文件合并 Then
                    路径数组 = Validation.ExcelHelper.SelectFiles(GetRadioButton2(Me).Checked, OptionCheck.Checked, ResourceStrings.StringTable.GetString(90030), "", ResourceStrings.StringTable.GetString(90058), CStr(LoadResourceText(90098)))
                    If 路径数组 Is Nothing Then
                        Me.Activate()
                        Exit Sub
                    End If
                    If 路径数组.Count = 0 Then
                        MsgBox(ResourceStrings.StringTable.GetString(90140), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        Exit Sub
                    End If
                End If
                Me.Activate()
                saveFilesPath = PictureTextBox.Text
                If saveFilesPath = "" Then
                    MsgBox(LoadResourceText(90186), MsgBoxStyle.Information, LoadResourceText(380))
                    Exit Sub
                End If
                ' The folder must already exist, because it is never created here.
                If My.Computer.FileSystem.DirectoryExists(saveFilesPath) Then
                    CopyText(ResourceStrings.StringTable.GetString(88684), saveFilesPath)
                Else
                    MsgBox(LoadResourceText(90240), MsgBoxStyle.Information, LoadResourceText(380))
                    Exit Sub
                End If
                ' The suffix from resource 400 is added only when the path does not already end
                ' with it, so it is never doubled.
                If Not saveFilesPath.EndsWith(CStr(LoadResourceText(400))) Then
                    saveFilesPath = saveFilesPath & CStr(LoadResourceText(400))
                End If
                成功数 = 0
                Dim txt As String = ""
                Dim pdfPath As String = ""
                Dim img As iTextSharp.text.Image = Nothing
                Dim writer As PdfWriter = Nothing '定义PDF生成器
                ' Skipped files still advance the bar, so its value equals the list count when the
                ' loop ends.
                Me.ProgressBar1.Maximum = 路径数组.Count
                Me.ProgressBar1.Value = 0
                SetControlsEnabled(True)
                For i As Integer = 0 To 路径数组.Count - 1
                    txt = 路径数组.Item(i)
                    ProgressBar1.Value += 1
                    ' DoEvents handles pending UI events, so _stopRequested can change mid-loop.
                    ' The flag is reset on stop so the next run is not cancelled at once.
                    Application.DoEvents()
                    If _stopRequested Then
                        ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                        ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
                        ExcelExport.AddinGlobals.ExcelApp.AskToUpdateLinks = True
                        _stopRequested = False
                        SetControlsEnabled(False)
                        Exit Sub
                    End If
                    ' Missing and zero-length files are skipped and are not counted as successes.
                    Dim fso As New System.IO.FileInfo(txt)
                    If Not fso.Exists Then
                        Continue For
                    End If
                    If fso.Length = 0 Then
                        Continue For
                    End If
                    img = iTextSharp.text.Image.GetInstance(txt)
                    If img Is Nothing Then
                        Continue For
                    End If
                    ' The page uses the image's width and height with zero margins, and the image
                    ' is placed at 0,0. An 800×600 image gives an 800×600 page filled exactly.
                    Dim document As New iTextSharp.text.Document(New iTextSharp.text.Rectangle(img.Width, img.Height), 0, 0, 0, 0)
                    pdfPath = saveFilesPath & Path.GetFileNameWithoutExtension(txt) & ResourceStrings.StringTable.GetString(25184)
                    ' When a PDF of that name already exists, the path returned by
                    ' ExtractTextChunk is used instead.
                    If IO.File.Exists(pdfPath) Then
                        pdfPath = Validation.ExcelHelper.ExtractTextChunk(pdfPath, False)
                    End If
                    ' FileMode.Create overwrites any file at pdfPath, and Using closes the stream
                    ' even if writing throws.
                    Using fs As New IO.FileStream(pdfPath, FileMode.Create)
                        writer = PdfWriter.GetInstance(document, fs) '创建PDF写入文件
                        document.Open() '打开文档准备写入内容
                        img.SetAbsolutePosition(0, 0)
                        document.Add(img) '添加图片
                        document.Close() '关闭文档完成写入
                        writer.Close()
                    End Using
                    成功数 += 1
                Next i
                SetControlsEnabled(False)
                MsgBox(String.Format(ResourceStrings.StringTable.GetString(90292), 成功数), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                Exit Sub
            Catch ex As Exception
                ' One failing file aborts the remaining batch, and the success count is not
                ' reported.
                ExcelExport.AddinGlobals.RestoreExcelState()
                SetControlsEnabled(False)
                MsgBox(ex.Message, MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(380))
            End Try
        End Sub
    End Class
End Namespace
