Imports System.Drawing.Imaging
Imports System.IO

Namespace EXCEL必备工具箱
    Partial Public Class ImageFileToolsForm
        Inherits Form

        Private Sub RunConversion(sender As Object, e As EventArgs)
            Dim 待加云真空 As List(Of String)
            Dim 处理数量 As Integer
            Dim shuiy As Integer
            Dim 全部透明 As Boolean
            Dim 当前色 As Color
            Dim 完成色 As Color
            Dim imgs As Image
            Dim 修复信息 As String
            Dim 选择 As MsgBoxResult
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

                ' While a run is going the button shows text 221202, so a second click lands here
                ' and sets _isBusy to stop the loop instead of starting another run.
                If TM_Button1.Text = ResourceStrings.StringTable.GetString(221202) Then
                    _isBusy = True
                    TM_Button1.Text = ResourceStrings.StringTable.GetString(218202)
                    TM_ProgressBar1.Value = 0
                    GetTmProgressBar1(Me).Visible = False
                    Exit Sub
                End If

                待加云真空 = Validation.ExcelHelper.SelectFiles(XqRadioOne.Checked, ZmlCheckBox.Checked, ResourceStrings.StringTable.GetString(221378), "", ResourceStrings.StringTable.GetString(221746), ResourceStrings.StringTable.GetString(221792))
                If 待加云真空 Is Nothing Then
                    Me.Refresh()
                    Exit Sub
                End If
                If CountItems(待加云真空) = 0 Then
                    If Not XqRadioTwo.Checked Then
                        MsgBox(GetText(30808), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    End If
                    Exit Sub
                End If
                If MsgBox(ResourceStrings.StringTable.GetString(221832), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, ResourceStrings.StringTable.GetString(380)) <> MsgBoxResult.Yes Then
                    Me.Refresh()
                    Exit Sub
                End If

                GetTmProgressBar1(Me).Maximum = 待加云真空.Count
                GetTmProgressBar1(Me).Visible = True
                GetTmProgressBar1(Me).Value = 0
                ' Clear the stop flag from any earlier cancelled run, or the first loop pass would
                ' exit at once.
                _isBusy = False
                TM_Button1.Text = CStr(GetText(221202))
                Me.Refresh()
                处理数量 = 0
                shuiy = CInt(GetTmAlpha(Me).Value)
                全部透明 = TM_checkALL.Checked
                当前色 = Color.FromArgb(0, 0, 0, 0)
                完成色 = Color.FromArgb(0, 0, 0, 0)

                For Each fileN As String In 待加云真空
                    Dim 进度条 As ProgressBar = CType(GetTmProgressBar1(Me), ProgressBar)
                    进度条.Value = 进度条.Value + 1
                    ' The stop click can only be handled here, between files; _isBusy is checked
                    ' right after it.
                    Application.DoEvents()
                    If _isBusy Then Exit Sub
                    Me.Refresh()
                    imgs = Nothing
                    ' Empty files are skipped without a repair offer and are not counted.
                    If New FileInfo(fileN).Length = 0 Then Continue For

                    Try
                        imgs = Image.FromFile(fileN)
                    Catch ex As Exception
                        修复信息 = CStr(RepairImageFile(fileN))
                        If 修复信息 <> "" Then
                            选择 = MsgBox(CStr(GetText(31050)) & fileN & ResourceStrings.StringTable.GetString(31064) & 修复信息 & ResourceStrings.StringTable.GetString(31120), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, ResourceStrings.StringTable.GetString(380))
                            ' Yes skips this file, No closes the window and stops all remaining
                            ' files.
                            If 选择 = MsgBoxResult.Yes Then
                                Continue For
                            ElseIf 选择 = MsgBoxResult.No Then
                                Me.Close()
                                Exit Sub
                            End If
                        Else
                            imgs = Image.FromFile(fileN)
                        End If
                    End Try
                    If imgs Is Nothing Then Exit Sub

                    ' The image is redrawn into a 32-bit ARGB bitmap so every pixel has an alpha
                    ' channel that SetPixel can change.
                    Using bit As New Bitmap(imgs.Width, imgs.Height, PixelFormat.Format32bppArgb)
                        Using g As Graphics = Graphics.FromImage(bit)
                            g.DrawImage(imgs, New Rectangle(0, 0, imgs.Width, imgs.Height))
                            ' White turns transparent before the alpha pass. In all-pixels mode
                            ' the loop then gives those pixels alpha shuiy as well.
                            bit.MakeTransparent(Color.White)
                            ' Alpha 0 skips the loop, so only the white pixels change.
                            If shuiy <> 0 Then
                                For i As Integer = 0 To bit.Width - 1
                                    For y As Integer = 0 To bit.Height - 1
                                        当前色 = bit.GetPixel(i, y)
                                        ' Black mode matches exact R=G=B=0 only. Near-black pixels
                                        ' keep their colour and alpha.
                                        If 全部透明 Then
                                            完成色 = Color.FromArgb(shuiy, 当前色.R, 当前色.G, 当前色.B)
                                            bit.SetPixel(i, y, Color.FromArgb(shuiy, 完成色))
                                        ElseIf 当前色.R = 0 AndAlso 当前色.G = 0 AndAlso 当前色.B = 0 Then
                                            完成色 = Color.FromArgb(shuiy, 0, 0, 0)
                                            bit.SetPixel(i, y, Color.FromArgb(shuiy, 完成色))
                                        End If
                                    Next
                                Next
                            End If
                            ' Image.FromFile keeps the file locked until the image is disposed.
                            ' Saving over fileN needs the lock released first.
                            imgs.Dispose()
                            imgs = Nothing
                            ' Only files with this extension are overwritten in place. Any other
                            ' file gets a new file named from its full name plus a suffix.
                            If fileN.ToLower().EndsWith(ResourceStrings.StringTable.GetString(31328)) Then
                                bit.Save(fileN)
                                处理数量 = 处理数量 + 1
                            Else
                                bit.Save(fileN & CStr(GetText(221910)), ImageFormat.Png)
                                处理数量 = 处理数量 + 1
                                Try
                                    ' If the delete fails, the original stays beside the new copy,
                                    ' and the file still counts as done.
                                    File.Delete(fileN)
                                Catch ex As Exception
                                End Try
                            End If
                            bit.Dispose()
                        End Using
                    End Using
                Next

                TM_Button1.Text = ResourceStrings.StringTable.GetString(218202)
                GetTmProgressBar1(Me).Visible = False
                MsgBox(String.Format(CStr(GetText(221920)), 处理数量), MsgBoxStyle.Information, GetText(380))
            Catch ex As Exception
                ' Any other error ends the run here with no summary message.
                ResetState()
            End Try
        End Sub

        Private Sub ValidateInput(sender As Object, e As EventArgs)
            ' While _cancelRequested is set, option changes are not saved.
            If _cancelRequested Then Exit Sub
            If GetTmXq1(Me).Checked Then
                ExcelExport.AddinGlobals.SaveSetting(CStr(GetText(221012)), "")
            Else
                ProcessPair(ResourceStrings.StringTable.GetString(221012), ResourceStrings.StringTable.GetString(2462))
            End If
        End Sub

        Private Sub MonitorStatus(sender As Object, e As EventArgs)
            If _cancelRequested Then Exit Sub
            If XqRadioTwo.Checked Then
                ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(221042), CStr(GetText(10170)))
                Exit Sub
            End If
            ProcessPair(ResourceStrings.StringTable.GetString(221042), "")
        End Sub
    End Class
End Namespace
