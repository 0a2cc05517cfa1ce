Imports Microsoft.Office.Interop
Imports System.IO
Imports System.Drawing.Drawing2D

Namespace EXCEL必备工具箱
    Partial Public Class ImportPicturesForm
        Inherits System.Windows.Forms.Form

        Sub 导入图片(ByRef CurrentRng As Microsoft.Office.Interop.Excel.Range, 图片全名 As String, FileName As String, 第多少项 As Integer, 总项数 As Integer)
            Dim 插入方式 As Integer
            Dim 锁定比例 As Boolean
            Dim 设定高度 As Double, 长宽比例 As Double
            Dim 单元格左 As Double, 单元格顶 As Double
            Dim 图片宽 As Double, 图片高 As Double
            Dim 屏幕DPI As Integer
            Dim ExcelApplication As Excel.Application
            Dim WorkSheet As Excel.Worksheet
            Dim 行数 As Integer
            Dim 图框名称 As String
            Dim 图框 As Excel.Shape
            Dim 修复结果 As String
            Dim 提示结果 As MsgBoxResult
            Dim 可用高度 As Object
            Dim 计算宽度 As Double
            Dim 目标宽 As Integer, 目标高 As Integer
            Dim 设定宽度 As Double
            Dim 原图 As Image
            Dim 临时文件 As String

            原图 = Nothing
            屏幕DPI = ExcelExport.AddinGlobals.GetScreenDpi(False)
            ' DPI comes from the add-in first, then a registry value, then 96. At 120 DPI one
            ' pixel is 0.6 points.
            If 屏幕DPI = 0 Then
                Using dpiKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(ResourceStrings.StringTable.GetString(125548))
                    屏幕DPI = CInt(dpiKey.GetValue(CStr(GetResourceText(125622))))
                End Using
            End If
            If 屏幕DPI = 0 Then
                屏幕DPI = 96
            End If

            Try
                If DRTP_Option1.Checked Then
                    插入方式 = 1
                End If
                If DRTP_Option2.Checked Then
                    插入方式 = 2
                End If
                If GetOption3Radio(Me).Checked Then
                    插入方式 = 3
                End If
                If GetDxOption(Me).Checked Then
                    插入方式 = 100
                End If

                锁定比例 = DRTP_SDZHB.Checked
                ExcelApplication = ExcelExport.AddinGlobals.ExcelApp

                If CurrentRng Is Nothing Then
                    Exit Sub
                End If

                WorkSheet = CType(CurrentRng.Parent, Excel.Worksheet)

                Label2.Text = ResourceStrings.StringTable.GetString(599546) & FileName & ResourceStrings.StringTable.GetString(599562) & CallByName(CurrentRng.Parent, ResourceStrings.StringTable.GetString(8238), CallType.Get) & ResourceStrings.StringTable.GetString(599570) & 总项数.ToString() & GetResourceText(599580) & 第多少项.ToString() & ResourceStrings.StringTable.GetString(599598)
                Application.DoEvents()

                ExcelApplication.ScreenUpdating = _hasLoaded
                行数 = GetRangeCount(CurrentRng.Rows)
                单元格左 = CDbl(CurrentRng.Left)
                单元格顶 = CDbl(CurrentRng.Top)

                ' Zero-length files are skipped before any load is tried.
                If (New FileInfo(图片全名)).Length = 0 Then
                    Exit Sub
                End If

                Try
                    原图 = Image.FromFile(图片全名)
                Catch ex As Exception
                    修复结果 = CStr(RepairImageFile(图片全名))
                    ' An empty repair result leads to a second load attempt. Any other text is
                    ' shown, and both answers end this picture. No also sets _isBusy.
                    If 修复结果 = "" Then
                        原图 = Image.FromFile(图片全名)
                    Else
                        提示结果 = MsgBox(CStr(GetResourceText(31050)) & 图片全名 & CStr(GetResourceText(31064)) & 修复结果 & CStr(GetResourceText(31120)), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, ResourceStrings.StringTable.GetString(380))
                        If 提示结果 = MsgBoxResult.Yes Then
                            Exit Sub
                        End If
                        If 提示结果 = MsgBoxResult.No Then
                            _isBusy = True
                            Exit Sub
                        End If
                    End If
                End Try

                If 原图 Is Nothing Then
                    Exit Sub
                End If

                图框名称 = Path.GetFileNameWithoutExtension(图片全名)
                '按屏幕DPI把像素换算为磅
                图片宽 = 原图.Width / (屏幕DPI / 72)
                图片高 = 原图.Height / (屏幕DPI / 72)
                原图.Dispose()
                长宽比例 = 图片宽 / 图片高

                ' Keeps the picture plus its top and bottom margins within 408 points per row;
                ' width follows only when the aspect ratio is locked. Example: 3 rows and a margin
                ' of 2 give a height limit of 1220.
                If 图片高 > 408 * 行数 - _scaleFactor * 2 Then
                    图片高 = 408 * 行数 - _scaleFactor * 2
                    If 锁定比例 Then
                        图片宽 = 图片高 * 长宽比例
                    End If
                End If

                If 插入方式 = 1 Then
                    ' Spreads the picture height evenly over the rows. A multi-row range then
                    ' falls through to mode 2, which refits the picture to the new range height.
                    CurrentRng.EntireRow.RowHeight = (图片高 + _scaleFactor * 2) / 行数
                    If 行数 > 1 Then
                        插入方式 = 2
                    End If
                End If

                If 插入方式 = 2 Then
                    If CurrentRng.Height > _scaleFactor * 2 Then
                        图片高 = CDbl(CurrentRng.Height - _scaleFactor * 2)
                    Else
                        图片高 = CDbl(CurrentRng.Height)
                    End If
                    If 锁定比例 Then
                        图片宽 = 图片高 * 长宽比例
                    Else
                        If CurrentRng.Width > _cachedScale * 2 Then
                            图片宽 = CDbl(CurrentRng.Width - _cachedScale * 2)
                        Else
                            图片宽 = CDbl(CurrentRng.Width)
                        End If
                    End If
                End If

                If 插入方式 = 100 Then
                    If 锁定比例 Then
                        可用高度 = CurrentRng.Height - _scaleFactor * 2
                        If 可用高度 <= 0 Then
                            可用高度 = CurrentRng.Height
                        End If
                        计算宽度 = CDbl(可用高度 * 长宽比例)
                        ' Shrinks the height in 0.1-point steps until the width fits inside the
                        ' side margins. Example: height 50 at ratio 2 against 80 available points
                        ' stops at height 40. If the margins exceed the cell width, the loop runs
                        ' into negative values, which the clamps below reset to zero.
                        Do While 计算宽度 > CurrentRng.Width - _cachedScale * 2
                            可用高度 = 可用高度 - 0.1
                            计算宽度 = CDbl(可用高度 * 长宽比例)
                        Loop
                        If 可用高度 <= 0 Then
                            可用高度 = 0
                        End If
                        If 计算宽度 < 0 Then
                            计算宽度 = 0
                        End If
                        图片高 = CDbl(可用高度)
                        图片宽 = 计算宽度
                    Else
                        If CurrentRng.Height > _scaleFactor * 2 Then
                            图片高 = CDbl(CurrentRng.Height - _scaleFactor * 2)
                        Else
                            图片高 = CDbl(CurrentRng.Height)
                        End If
                        If CurrentRng.Width > _cachedScale * 2 Then
                            图片宽 = CDbl(CurrentRng.Width - _cachedScale * 2)
                        Else
                            图片宽 = CDbl(CurrentRng.Width)
                        End If
                    End If
                End If

                If 插入方式 = 3 Then
                    设定高度 = ExcelApplication.CentimetersToPoints(CDbl(GetGdTextBox(Me).Text))
                    设定宽度 = ExcelApplication.CentimetersToPoints(CDbl(GetDrtpKd(Me).Text))
                    If 设定高度 > 408 * 行数 Then
                        设定高度 = 408 * 行数
                    End If
                    图片高 = 设定高度
                    If 锁定比例 Then
                        ' A zero typed height means the size comes from the typed width. Example:
                        ' width 200 points at ratio 2 gives height 100, capped again at 408 per
                        ' row.
                        If 设定高度 > 0 Then
                            图片宽 = 图片高 * 长宽比例
                        Else
                            设定高度 = 设定宽度 / 长宽比例
                            If 设定高度 > 408 * 行数 Then
                                设定高度 = 408 * 行数
                                设定宽度 = 设定高度 * 长宽比例
                            End If
                            图片高 = 设定高度
                            图片宽 = 设定宽度
                        End If
                    Else
                        图片宽 = 设定宽度
                    End If
                    ' This only holds when the picture height is below 408 × rows, so the row
                    ' height is left alone at the cap.
                    If 图片高 + _scaleFactor * 2 < 408 * 行数 + _scaleFactor * 2 Then
                        CurrentRng.EntireRow.RowHeight = (图片高 + _scaleFactor * 2) / 行数
                    End If
                End If

                ' Converts the point size back to pixels at screen DPI and redraws into a
                ' temporary file, which is inserted instead of the source. Example: 144 points at
                ' 96 DPI gives 192 pixels.
                If DRTP_YS.Checked Then
                    目标宽 = CInt(图片宽 * (屏幕DPI / 72))
                    目标高 = CInt(图片高 * (屏幕DPI / 72))
                    Dim bitMap As New Bitmap(目标宽, 目标高)
                    Dim g As Graphics = Graphics.FromImage(bitMap)
                    g.InterpolationMode = InterpolationMode.HighQualityBicubic
                    原图 = Image.FromFile(图片全名)
                    g.DrawImage(原图, 0, 0, 目标宽, 目标高)
                    g.Dispose()
                    临时文件 = Environment.GetEnvironmentVariable(CStr(GetResourceText(388))) & CStr(GetResourceText(92362))
                    bitMap.Save(临时文件)
                    bitMap.Dispose()
                    原图.Dispose()
                    图片全名 = 临时文件
                End If

                图框 = Nothing
                图框 = WorkSheet.Shapes.AddPicture(图片全名, _
                                                   Microsoft.Office.Core.MsoTriState.msoFalse, _
                                                   Microsoft.Office.Core.MsoTriState.msoTrue, _
                                                   CSng(单元格左 + _cachedScale), _
                                                   CSng(单元格顶 + _scaleFactor), _
                                                   CSng(图片宽), _
                                                   CSng(图片高))

                ' When docked, left and top are set again if the inserted shape did not land at
                ' the margin offsets.
                If ExcelExport.AddinGlobals.IsWpsHost Then
                    If 图框.Left <> 单元格左 + _cachedScale Then
                        SetShapeLeft(图框, CSng(单元格左 + _cachedScale))
                    End If
                    If 图框.Top <> 单元格顶 + _scaleFactor Then
                        SetShapeTop(图框, CSng(单元格顶 + _scaleFactor))
                    End If
                End If

                图框.Name = 图框名称
                ' Aspect lock is only ever cleared here, never set.
                If Not 锁定比例 Then
                    图框.LockAspectRatio = Microsoft.Office.Core.MsoTriState.msoFalse
                End If
                图框.Line.Visible = Microsoft.Office.Core.MsoTriState.msoFalse

                '将图片设置为“随单元格大小而改变”
                If DRTP_DXBH.Checked Then
                    图框.Placement = Excel.XlPlacement.xlMoveAndSize
                End If
                If Not DRTP_DXBH.Checked Then
                    SetShapePlacement(图框, Excel.XlPlacement.xlMove)
                End If

                ' Centring runs last so it uses the final shape size, and it replaces the margin
                ' offsets.
                If DRTP_MIDDLE.Checked Then
                    With 图框
                        .Top = CSng(CurrentRng.Top + (CurrentRng.Height - .Height) / 2)
                        SetShapeLeft(图框, CSng(CurrentRng.Left + (CurrentRng.Width - .Width) / 2))
                    End With
                End If

                ' Only advances after a picture is placed. Every early exit, and any exception
                ' routed to FinishOperation, leaves it unchanged.
                _selectedIndex += 1
                ExcelApplication = Nothing

            Catch ex As Exception
                FinishOperation()
            End Try

        End Sub
    End Class
End Namespace
