Namespace EXCEL必备工具箱
    Partial Class ImageFileToolsForm
        Inherits Form

        Private Sub ResizeImagesClick(sender As Object, e As EventArgs)
            Try
                ' The sheet name is refreshed once; if it is still empty the form closes and ZCTIP
                ' is shown.
                If ExcelExport.AddinGlobals.LastSheetName = "" Then
                    ExcelExport.AddinGlobals.RefreshLastSheetName()
                    If ExcelExport.AddinGlobals.LastSheetName = "" Then
                        Me.Close()
                        Call New ZCTIP().ShowDialog()
                        Exit Sub
                    End If
                End If

                If ExcelExport.AddinGlobals.LastSheetName <> "" Then
                    ' The button caption doubles as run state: while a batch runs it shows the
                    ' 221202 text, so a click here only sets the flag the loop polls and restores
                    ' the idle caption.
                    If TZ_Button1.Text = CStr(GetText(221202)) Then
                        _isBusy = True
                        GetApplyButton(Me).Text = ResourceStrings.StringTable.GetString(216986)
                        TZ_ProgressBar1.Value = 0
                        TZ_ProgressBar1.Visible = False
                        Exit Sub
                    End If

                    If GetRatioR1(Me).Checked Then
                        ' Val returns 0 for blank or non-numeric text, so both are rejected here.
                        If Val(BlComboBox.Text) = 0 Then
                            MsgBox(GetText(221218), MsgBoxStyle.Information, "提示")
                            GetFblSizeField(Me).Focus()
                            Exit Sub
                        End If
                    End If

                    If SecondaryRadio.Checked Then
                        If Val(TZ_txtWidth.Text) = 0 Then
                            MsgBox(GetText(221252), MsgBoxStyle.Information, "提示")
                            GetWidthBox(Me).Focus()
                            Exit Sub
                        End If
                        If Not BlCheckBox.Checked AndAlso Val(TZ_txtHeight.Text) = 0 Then
                            MsgBox(ResourceStrings.StringTable.GetString(221296), MsgBoxStyle.Information, "提示")
                            TZ_txtHeight.Focus()
                            Exit Sub
                        End If
                    End If

                    If GetExtraHighlightCheck(Me).Checked Then
                        If GetTzNhldx(Me).Value = 0 Then
                            MsgBox(ResourceStrings.StringTable.GetString(221340), MsgBoxStyle.Information, "提示")
                            TZ_nHLdX.Focus()
                            Exit Sub
                        End If
                    End If

                    Dim format As System.Drawing.Imaging.ImageFormat = Nothing
                    Dim resized As Bitmap = Nothing
                    Dim gr As Graphics = Nothing
                    Dim imgWidth As Integer = 0
                    Dim imgHeight As Integer = 0
                    Dim newWidth As Integer = 0
                    Dim newHeight As Integer = 0
                    Dim cropLeft As Integer = CInt(TZ_R3_left.Value)
                    Dim cropRight As Integer = CInt(GetRatioR3Right(Me).Value)
                    Dim cropTop As Integer = CInt(GetRatioR3Up(Me).Value)
                    Dim cropBottom As Integer = CInt(TZ_R3_down.Value)
                    Dim keepRatio As Boolean = GetBlackCheck(Me).Checked
                    Dim percent As Integer = CInt(Val(BlComboBox.Text))
                    Dim fixedWidth As Integer = CInt(Val(TZ_txtWidth.Text))
                    Dim fixedHeight As Integer = CInt(Val(TZ_txtHeight.Text))
                    Dim minWidth As Integer = 0
                    If GetExtraHighlightCheck(Me).Checked Then
                        minWidth = CInt(GetTzNhldx(Me).Value)
                    End If
                    Dim skipEnlarge As Boolean = SecondCheckBox.Checked
                    Dim cropMode As Boolean = RadioOptionThree.Checked
                    Dim shouldProcess As Boolean = False

                    Dim files As List(Of String) = Validation.ExcelHelper.SelectFiles(FirstModeRadio.Checked, TZ_chkZML.Checked, ResourceStrings.StringTable.GetString(221378), "", ResourceStrings.StringTable.GetString(221430), CStr(GetText(221466)))
                    If files Is Nothing Then
                        Me.Refresh()
                        Exit Sub
                    End If
                    If CountItems(files) = 0 Then
                        MsgBox(ResourceStrings.StringTable.GetString(221500), MsgBoxStyle.Information, "提示")
                        Me.Refresh()
                        Exit Sub
                    End If
                    If MsgBox(ResourceStrings.StringTable.GetString(221518), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "提示") <> MsgBoxResult.Yes Then
                        Me.Refresh()
                        Exit Sub
                    End If

                    Dim done As Integer = 0
                    ' The bar advances once per file at the top of the loop, including skipped
                    ' files, so it reaches Maximum on the last one.
                    GetTzProgressBar1(Me).Maximum = CountItems(files)
                    GetTzProgressBar1(Me).Visible = True
                    GetTzProgressBar1(Me).Value = 0
                    ' Clear the stop flag and switch the caption before the loop, so the next
                    ' click takes the stop branch above instead of starting a second batch.
                    _isBusy = False
                    TZ_Button1.Text = ResourceStrings.StringTable.GetString(221202)
                    Me.Refresh()

                    For Each file As String In files
                        TZ_ProgressBar1.Value += 1
                        ' DoEvents lets a stop click run between files; leaving here skips the
                        ' summary message and the folder opening.
                        Application.DoEvents()
                        If _isBusy Then
                            Exit Sub
                        End If
                        Me.Refresh()
                        Dim img As Image = Nothing
                        ' Empty files are skipped without counting toward the total.
                        If (New System.IO.FileInfo(file)).Length = 0 Then
                            Continue For
                        End If

                        Try
                            img = Image.FromFile(file)
                        Catch ex As Exception
                            ' An empty repair result retries the same file; if that load throws
                            ' again, the outer Catch ends the whole batch.
                            Dim repairedPath As String = RIclass.RepairImage(file)
                            If repairedPath = "" Then
                                img = Image.FromFile(file)
                            Else
                                Dim answer As Integer = MsgBox("图片： " & file & vbLf & "尝试修复后路径和文件名为： " & repairedPath & vbLf & "------是否要修复此文件继续生成？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "提示")
                                ' Yes moves on to the next file and No closes the form; any other
                                ' answer leaves img as Nothing and ends the batch below.
                                If answer = MsgBoxResult.Yes Then
                                    Continue For
                                ElseIf answer = MsgBoxResult.No Then
                                    Me.Close()
                                    Exit Sub
                                End If
                            End If
                        End Try

                        If img Is Nothing Then
                            Exit Sub
                        End If
                        format = CType(ConvertImage(img), System.Drawing.Imaging.ImageFormat)
                        If format Is Nothing Then
                            img.Dispose()
                            Continue For
                        End If

                        imgWidth = img.Width
                        imgHeight = img.Height
                        newWidth = 0
                        newWidth = 0
                        If GetRatioR1(Me).Checked Then
                            ' 800x600 at 50 gives 400x300; CInt rounds halves to even, so 801 wide
                            ' gives 400.
                            newWidth = CInt(imgWidth * percent / 100)
                            newHeight = CInt(imgHeight * percent / 100)
                        End If
                        If GetRatioR2(Me).Checked Then
                            newWidth = fixedWidth
                            If keepRatio Then
                                ' The height field is ignored here, e.g. 800x600 at width 400
                                ' gives 400 * 0.75 = 300; "/" divides in floating point, so the
                                ' ratio is not truncated.
                                newHeight = CInt(newWidth * (imgHeight / imgWidth))
                            Else
                                newHeight = fixedHeight
                            End If
                        End If

                        shouldProcess = True
                        ' minWidth stays 0 unless the option is checked, and the test is strict,
                        ' so an image exactly minWidth wide is skipped.
                        If imgWidth > minWidth Then
                            If skipEnlarge AndAlso imgWidth < newWidth Then
                                shouldProcess = False
                            End If
                            If shouldProcess Then
                                If cropMode Then
                                    ' Margins must leave at least one pixel each way, e.g. width
                                    ' 100 with left 30 and right 20 copies 50 pixels from x = 30;
                                    ' otherwise the file is left untouched.
                                    If cropLeft + cropRight < imgWidth AndAlso cropTop + cropBottom < imgHeight Then
                                        newWidth = imgWidth - cropLeft - cropRight
                                        newHeight = imgHeight - cropTop - cropBottom
                                        Dim srcRect As New Rectangle(cropLeft, cropTop, newWidth, newHeight)
                                        Dim destRect As New Rectangle(0, 0, newWidth, newHeight)
                                        resized = New Bitmap(newWidth, newHeight)
                                        gr = Graphics.FromImage(resized)
                                        gr.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
                                        gr.DrawImage(img, destRect, srcRect, GraphicsUnit.Pixel)
                                    Else
                                        img.Dispose()
                                        Continue For
                                    End If
                                Else
                                    resized = New Bitmap(newWidth, newHeight)
                                    gr = Graphics.FromImage(resized)
                                    gr.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
                                    gr.DrawImage(img, 0, 0, newWidth, newHeight)
                                End If
                                gr.Dispose()
                                ' Image.FromFile holds the file open until the image is disposed,
                                ' so the source must be released before saving over the same path.
                                img.Dispose()
                                ' Overwrites the original in the format detected from the source,
                                ' keeping the file type unchanged.
                                resized.Save(file, format)
                                done += 1
                                resized.Dispose()
                            End If
                        End If
                        img.Dispose()
                    Next

                    TZ_Button1.Text = CStr(GetText(216986))
                    TZ_ProgressBar1.Visible = False
                    MsgBox(String.Format(ResourceStrings.StringTable.GetString(221596), done), MsgBoxStyle.Information, "提示")
                    ' Only the first file's folder opens, and only when something was written.
                    If done > 0 Then
                        Process.Start(System.IO.Path.GetDirectoryName(files(0)))
                    End If
                End If
            Catch ex As Exception
                ' Any error ends the batch; files already saved stay overwritten.
                ResetState()
            End Try
        End Sub
    End Class
End Namespace
