Imports System.IO
Imports Newtonsoft.Json
Imports System.Text
Imports System.Drawing.Imaging

Namespace EXCEL必备工具箱
Partial Public Class ImageFileToolsForm
    Inherits System.Windows.Forms.Form

    Private Sub ExportImages(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim outfn As String
            Dim ImagePathList As List(Of String) = Validation.ExcelHelper.SelectFiles(Me.FBL_XQ1.Checked, Me.FBL_chkZML.Checked, ResourceStrings.StringTable.GetString(221378), "", ResourceStrings.StringTable.GetString(221974), ResourceStrings.StringTable.GetString(222000))
            If ImagePathList Is Nothing Then
                Me.Refresh()
                Exit Sub
            End If
            If ImagePathList.Count = 0 Then
                MsgBox(ResourceStrings.StringTable.GetString(221500), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                Me.Refresh()
                Exit Sub
            End If
            If MsgBox(ResourceStrings.StringTable.GetString(222136), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, ResourceStrings.StringTable.GetString(380)) <> MsgBoxResult.Yes Then
                Me.Refresh()
                Exit Sub
            End If
            Dim R As Integer = 0
            Dim dpi As Integer = CInt(Me.FBL_DPI.Value)
            Me.FBL_ProgressBar1.Maximum = ImagePathList.Count
            Me.FBL_ProgressBar1.Visible = True
            Me.FBL_ProgressBar1.Value = 0
            ' Cleared before the loop so a stop from an earlier run does not end this one.
            _isBusy = False
            Me.FBL_change.Text = ResourceStrings.StringTable.GetString(221202)
            Me.Refresh()
            For Each imagePath As String In ImagePathList
                ' Counted before the work, so the bar reaches Maximum on the last file.
                Me.FBL_ProgressBar1.Value += 1
                Application.DoEvents()
                ' A stop request set while DoEvents runs ends the batch here, and files already
                ' saved keep the new DPI.
                If _isBusy Then
                    Exit Sub
                End If
                Me.Refresh()
                Dim img As Image = Nothing
                Dim fmt As ImageFormat = Nothing
                ' Empty files are skipped without a repair attempt.
                If (New FileInfo(imagePath)).Length = 0 Then
                    Continue For
                End If
                Try
                    img = Image.FromFile(imagePath)
                Catch ex As Exception
                    outfn = RIclass.RepairImage(imagePath)
                    If outfn <> "" Then
                        Dim answer As MsgBoxResult = MsgBox(ResourceStrings.StringTable.GetString(31050) & imagePath & ResourceStrings.StringTable.GetString(31064) & outfn & ResourceStrings.StringTable.GetString(31120), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, ResourceStrings.StringTable.GetString(380))
                        If answer = MsgBoxResult.Yes Then
                            ' Yes skips this file, and the repaired copy is not converted.
                            Continue For
                        ElseIf answer = MsgBoxResult.No Then
                            Me.Close()
                            Exit Sub
                        End If
                    Else
                        ' Repair produced nothing, so loading is retried; a second failure falls
                        ' to the outer handler and ends the whole batch.
                        img = Image.FromFile(imagePath)
                    End If
                End Try
                If img Is Nothing Then
                    Exit Sub
                End If
                fmt = img.RawFormat
                If fmt Is Nothing Then
                    Continue For
                End If
                ' Files already at the target DPI are left untouched and not counted in R.
                If img.HorizontalResolution = dpi AndAlso img.VerticalResolution = dpi Then
                    img.Dispose()
                    Continue For
                End If
                Using bmp As New Bitmap(img, img.Width, img.Height)
                    bmp.SetResolution(dpi, dpi)
                    ' The image from Image.FromFile keeps its file locked until disposed, so it
                    ' must be released before saving over the same path; bmp already holds a copy
                    ' of the pixels.
                    img.Dispose()
                    bmp.Save(imagePath, fmt)
                    R += 1
                End Using
            Next
            Me.FBL_change.Text = ResourceStrings.StringTable.GetString(216986)
            Me.FBL_ProgressBar1.Visible = False
            MsgBox(String.Format(ResourceStrings.StringTable.GetString(222206), R), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
            If R > 0 Then
                ' Only the first file's folder is opened, even if the files came from several
                ' folders.
                Process.Start(Path.GetDirectoryName(ImagePathList(0)))
            End If
        Catch ex As Exception
            ResetState()
        End Try
    End Sub
End Class
End Namespace
