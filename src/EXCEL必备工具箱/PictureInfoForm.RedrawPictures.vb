Imports System.IO
Imports System.Drawing.Drawing2D

Namespace EXCEL必备工具箱
Partial Public Class PictureInfoForm

    Inherits System.Windows.Forms.Form


    Private Sub ResizeButtonClick(sender As Object, e As EventArgs)
		Try
			同时支持按文件夹或所选文件获取所有图片全名函数(RadioFold.Checked, IncludeImagesCheckBox.Text, True, "", "jpg", "1")
			If TypeName(ExcelExport.AddinGlobals.SelectionCache) = StringResources.StringResources.GetString(39952) Then
				If ExcelExport.AddinGlobals.SelectionCache = False Then
					Me.Close()
					Return
				End If
			End If
			If ExcelExport.AddinGlobals.SelectionCache Is Nothing OrElse UBound(ExcelExport.AddinGlobals.SelectionCache, 1) = 0 Then
				If Not Radiofiles.Checked Then
					MsgBox(StringResources.StringResources.GetString(39986), MsgBoxStyle.Information, "提示")
				End If
				Me.Close()
				Return
			End If

			SetOptionsEnabled(True)
			ProgressBar1.Value = 0
			' The maximum equals the number of files, so one step per file ends exactly at full.
			ProgressBar1.Maximum = UBound(ExcelExport.AddinGlobals.SelectionCache, 1)

			Dim hengxiang As String = ""
			Dim 图片格式 As System.Drawing.Imaging.ImageFormat = Nothing
			Dim 创建时间 As Date = Nothing
			Dim 修改时间 As Date = Nothing
			Dim 访问时间 As Date = Nothing
			For i As Integer = 1 To UBound(ExcelExport.AddinGlobals.SelectionCache, 1)
				hengxiang = CStr(ExcelExport.AddinGlobals.SelectionCache(i))
				ProgressBar1.Value += 1
				' Lets a pending close be handled between files; the loop then stops early.
				Application.DoEvents()
				If _isClosing Then
					ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
					ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
					ExcelExport.AddinGlobals.ExcelApp.AskToUpdateLinks = True
					Return
				End If

				Dim 原文件 As New FileInfo(hengxiang)
				创建时间 = 原文件.CreationTime
				修改时间 = 原文件.LastWriteTime
				访问时间 = 原文件.LastAccessTime

				Dim 图片合并 As Image = Nothing
				' Zero-length files are skipped without a prompt.
				If New FileInfo(hengxiang).Length <> 0 Then
					Try
						图片合并 = System.Drawing.Image.FromFile(hengxiang)
					Catch ex As Exception
						' Only this error number prompts the user; any other load failure leaves
						' the image Nothing and the file is skipped.
						If Err.Number = 7 Then
							Dim 选择 As Integer = MsgBox(StringResources.StringResources.GetString(31050) & hengxiang & StringResources.StringResources.GetString(108702) & Err.Description & StringResources.StringResources.GetString(108762), MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, "提示")
							If 选择 = MsgBoxResult.Cancel Then
								Me.Dispose()
								ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
								Return
							ElseIf 选择 = MsgBoxResult.No Then
								Continue For
							ElseIf 选择 = MsgBoxResult.Yes Then
								ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
								Me.Dispose()
								Process.Start(StringResources.StringResources.GetString(108922))
								Return
							End If
						End If
					End Try

					If 图片合并 IsNot Nothing Then
						图片格式 = 图片合并.RawFormat
						Dim bm2 As New Bitmap(图片合并.Width, 图片合并.Height)
						Dim g As System.Drawing.Graphics = Nothing
						Try
							g = System.Drawing.Graphics.FromImage(bm2)
							g.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic
							g.DrawImage(图片合并, 0, 0, 图片合并.Width, 图片合并.Height)

							' The source image holds the file open until disposed, so it must be
							' released before saving over the same path.
							g.Dispose()
							图片合并.Dispose()
							bm2.Save(hengxiang, 图片格式)
						Catch ex As Exception
							ExcelExport.AddinGlobals.ReportError()
							Continue For
						Finally
							If g IsNot Nothing Then g.Dispose()
							图片合并.Dispose()
							bm2.Dispose()
						End Try

						' Saving rewrites the file's times, so the values read before loading are
						' put back here.
						Dim 新文件 As New FileInfo(hengxiang)
						新文件.CreationTime = 创建时间
						新文件.LastWriteTime = 修改时间
						新文件.LastAccessTime = 访问时间
					End If
				End If

			Next i

			SetOptionsEnabled(False)
			ExcelExport.AddinGlobals.SelectionCache = Nothing
			If Not ExcelExport.AddinGlobals.IsInitialized Then
				Me.Dispose()
			End If
			MsgBox(StringResources.StringResources.GetString(109006), MsgBoxStyle.Information, "提示")
		Catch ex As Exception
			ExcelExport.AddinGlobals.ReportError()
		End Try
	End Sub

End Class
End Namespace
