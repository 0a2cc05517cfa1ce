Namespace EXCEL必备工具箱
Partial Public Class ImageFileToolsForm
    Inherits System.Windows.Forms.Form

    Private Sub OnProcessClick(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If ExcelExport.AddinGlobals.LastSheetName = "" Then
                ExcelExport.AddinGlobals.RefreshLastSheetName()
                If ExcelExport.AddinGlobals.LastSheetName = "" Then
                    Me.Close()
                    Call New ZCTIP().ShowDialog()
                    Exit Sub
                End If
            End If
            If ExcelExport.AddinGlobals.LastSheetName = "" Then Exit Sub

            ' The button caption doubles as the run state. While a run is going it shows the
            ' 221202 text, so a click here only sets _isBusy, which the loop below reads after
            ' DoEvents and stops on.
            If XZ_Button1.Text = CStr(GetText(221202)) Then
                _isBusy = True
                XZ_Button1.Text = CStr(GetText(217910))
                XZ_ProgressBar1.Value = 0
                XZ_ProgressBar1.Visible = False
                Exit Sub
            End If

            Dim 文件列表 As List(Of String) = Validation.ExcelHelper.SelectFiles(XZ_XQ1.Checked, XZ_chkZML.Checked, ResourceStrings.StringTable.GetString(221378), "", CStr(GetText(30734)), ResourceStrings.StringTable.GetString(30774))
            If 文件列表.Count = 0 Then
                If XZ_XQ2.Checked = False Then
                    MsgBox(ResourceStrings.StringTable.GetString(30808), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                End If
                Exit Sub
            End If

            If MsgBox(ResourceStrings.StringTable.GetString(221640), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, ResourceStrings.StringTable.GetString(380)) <> MsgBoxResult.Yes Then
                Me.Refresh()
                Exit Sub
            End If

            ' The bar advances once per file, skipped ones included, so it ends exactly at
            ' Maximum.
            XZ_ProgressBar1.Maximum = 文件列表.Count
            XZ_ProgressBar1.Visible = True
            XZ_ProgressBar1.Value = 0
            ' Clear any earlier stop request before starting.
            _isBusy = False
            XZ_Button1.Text = ResourceStrings.StringTable.GetString(221202)
            Me.Refresh()

            Dim 图片 As Image = Nothing
            Dim 宽 As Integer = 0
            Dim 高 As Integer = 0
            Dim 操作 As Integer = 0
            ' The operation is the last character of the checked button's name. For example, a
            ' name ending in "4" gives 4.
            For Each 单选框 As RadioButton In XZ_GroupBox1.Controls
                If 单选框.Checked Then
                    操作 = CInt(Val(Microsoft.VisualBasic.Right(单选框.Name, 1)))
                End If
            Next

            Dim 处理横图 As Boolean = XZ_Chk1.Checked
            Dim 处理竖图 As Boolean = XZ_Chk2.Checked
            Dim 需要处理 As Boolean = False
            Dim 已修改 As Boolean = False
            Dim 计数 As Integer = 0

            For Each 文件名 As String In 文件列表
                XZ_ProgressBar1.Value += 1
                ' DoEvents lets a stop click be handled between files. Without it, the flag would
                ' never be set mid-run.
                Application.DoEvents()
                If _isBusy Then Exit Sub
                Me.Refresh()
                ' Reading the bytes first leaves the file unlocked, so Save can write back to the
                ' same path. Unreadable files are skipped.
                Try
                    图片 = Image.FromStream(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(文件名)))
                Catch ex As Exception
                End Try
                ' This relies on 图片 being reset to Nothing after every pass, so a failed load
                ' never reuses the previous picture.
                If 图片 Is Nothing Then Continue For

                宽 = 图片.Width
                高 = 图片.Height
                需要处理 = False
                ' Both boxes ticked or neither means every picture. With one box, only strictly
                ' wider or strictly taller pictures qualify, so square ones are skipped.
                If Not 处理横图 AndAlso Not 处理竖图 Then 需要处理 = True
                If 处理横图 AndAlso 处理竖图 Then 需要处理 = True
                If 处理横图 AndAlso Not 处理竖图 AndAlso 宽 > 高 Then 需要处理 = True
                If Not 处理横图 AndAlso 处理竖图 AndAlso 宽 < 高 Then 需要处理 = True

                If Not 需要处理 Then
                    图片.Dispose()
                    图片 = Nothing
                    Continue For
                End If

                已修改 = False
                Dim 原格式 As System.Drawing.Imaging.ImageFormat = 图片.RawFormat
                Select Case 操作
                    Case 1
                        图片.RotateFlip(RotateFlipType.Rotate90FlipNone)
                        已修改 = True
                    Case 2, 5
                        图片.RotateFlip(RotateFlipType.Rotate180FlipNone)
                        已修改 = True
                    Case 3
                        图片.RotateFlip(RotateFlipType.RotateNoneFlipX)
                        已修改 = True
                    Case 4
                        图片.RotateFlip(RotateFlipType.Rotate270FlipNone)
                        已修改 = True
                    Case 6
                        图片.RotateFlip(RotateFlipType.Rotate180FlipX)
                        已修改 = True
                    Case 7
                        Try
                            ' Tag 274 is the EXIF orientation. If the tag is missing, the throw is
                            ' swallowed and the file is left unsaved.
                            Dim 方向 As Short = 图片.GetPropertyItem(274).Value(0)
                            Select Case 方向
                                Case 2
                                    图片.RotateFlip(RotateFlipType.RotateNoneFlipX)
                                Case 3
                                    图片.RotateFlip(RotateFlipType.Rotate180FlipNone)
                                Case 4
                                    图片.RotateFlip(RotateFlipType.Rotate180FlipX)
                                Case 5
                                    图片.RotateFlip(RotateFlipType.Rotate90FlipX)
                                Case 6
                                    图片.RotateFlip(RotateFlipType.Rotate90FlipNone)
                                Case 7
                                    图片.RotateFlip(RotateFlipType.Rotate270FlipX)
                                Case 8
                                    图片.RotateFlip(RotateFlipType.Rotate270FlipNone)
                            End Select
                            ' Orientation 1 or any value outside 2–8 leaves the picture unchanged
                            ' and unsaved.
                            If 方向 >= 2 AndAlso 方向 <= 8 Then
                                Dim 方向项 As System.Drawing.Imaging.PropertyItem = 图片.GetPropertyItem(274)
                                方向项.Value(0) = 1
                                图片.SetPropertyItem(方向项)
                                已修改 = True
                            End If
                        Catch ex As Exception
                        End Try
                End Select

                If 已修改 Then
                    计数 += 1
                    图片.Save(文件名, 原格式)
                End If
                图片.Dispose()
                图片 = Nothing
            Next

            XZ_Button1.Text = ResourceStrings.StringTable.GetString(217910)
            XZ_ProgressBar1.Visible = False
            MsgBox(String.Format(CStr(GetText(221708)), 计数), MsgBoxStyle.Information, GetText(380))
        Catch ex As Exception
            ResetState()
        End Try
    End Sub

    Private Sub OnHelpClick(ByVal sender As Object, ByVal e As EventArgs)
        Me.Close()
    End Sub

    Private Sub OnFormLoad(ByVal sender As Object, ByVal e As EventArgs)
        ExcelExport.AddinGlobals.InitializeForm(Me)
    End Sub

End Class
End Namespace
