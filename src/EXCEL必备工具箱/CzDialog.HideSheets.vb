Imports ExcelExport
Imports Validation
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class CzDialog
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Hides the chosen sheets in every selected workbook. YC_R1 matches exact names, YC_R2
        ''' matches text in the name, and YC_R3 matches every sheet not listed. At least one sheet
        ''' stays visible in each workbook.
        ''' </summary>
        Private Sub 隐藏工作表()
            Dim filePath As String
            Dim wb As Excel.Workbook
            Dim openFullNames As List(Of String)
            Dim openNames As List(Of String)
            Dim changed As Boolean
            Dim foundCount As Integer
            Dim hiddenCount As Integer
            Dim i As Integer
            Dim j As Integer
            Dim excludedNames As String()
            Dim visibility As Integer
            Dim app As Excel.Application
            Dim sheetName As String
            Dim sheetNames As List(Of String)
            Dim namesText As String

            If AddinGlobals.LastSheetName = "" Then
                AddinGlobals.RefreshLastSheetName()
                If AddinGlobals.LastSheetName = "" Then
                    Me.Close()
                    Call New ZCTIP().ShowDialog()
                    Exit Sub
                End If
            End If
            If AddinGlobals.LastSheetName = "" Then Exit Sub

            filePath = ""
            wb = Nothing
            visibility = CInt(IIf(chkVeryHidden.Checked, Excel.XlSheetVisibility.xlSheetVeryHidden, Excel.XlSheetVisibility.xlSheetHidden))

            Try
                namesText = txtSheetNames.Text
                If namesText = "" Then
                    MsgBox("请输入工作表名称！", MsgBoxStyle.Information, "学习交流QQ群123456789")
                    Exit Sub
                End If

                ExcelHelper.SelectFiles(YC_RadioFold.Checked, chkSubFolders.Checked, True, "", "请选择Excel文件", "Excel文件|*.xls;*.xlsx;*.xlsm")
                ' When the picker is cancelled it leaves a Boolean False rather than an array.
                ' This test must come before the Length check below.
                If TypeName(AddinGlobals.SelectionCache) = "Boolean" Then
                    If AddinGlobals.SelectionCache = False Then
                        Me.Activate()
                        Exit Sub
                    End If
                End If
                If AddinGlobals.SelectionCache Is Nothing OrElse AddinGlobals.SelectionCache.Length = 0 Then
                    MsgBox("请先选择一个Excel文件！", MsgBoxStyle.Information, "学习交流QQ群123456789")
                    Me.Activate()
                    Exit Sub
                End If

                If YC_R1.Checked Then
                    If MsgBox(vbCr & "工作表列表:" & vbCr & vbCr & namesText & vbCr & vbCr & "确定将这些工作表隐藏吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
                        Exit Sub
                    End If
                End If
                If YC_R2.Checked Then
                    If MsgBox(vbCr & "名称中包含以下内容的工作表:" & vbCr & vbCr & namesText & vbCr & vbCr & "确定将这些工作表隐藏吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
                        Exit Sub
                    End If
                End If
                If YC_R3.Checked Then
                    If MsgBox(vbCr & "除以下工作表之外的所有工作表:" & vbCr & vbCr & namesText & vbCr & vbCr & "确定将这些工作表隐藏吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
                        Exit Sub
                    End If
                End If

                app = AddinGlobals.ExcelApp
                openFullNames = ExcelHelper.GetOpenWorkbookNames(True)
                openNames = ExcelHelper.GetOpenWorkbookNames(False)
                changed = False
                foundCount = 0
                hiddenCount = 0
                app.ScreenUpdating = False
                app.AskToUpdateLinks = False
                SetControlsEnabled(True)
                ProgressBar1.Value = 0
                ' SelectionCache is read from index 1 to UBound, so index 0 is never used. The
                ' maximum equals the number of steps taken.
                ProgressBar1.Maximum = UBound(AddinGlobals.SelectionCache, 1)

                For i = 1 To UBound(AddinGlobals.SelectionCache, 1)
                    filePath = CStr(AddinGlobals.SelectionCache(i))
                    ProgressBar1.Value = ProgressBar1.Value + 1
                    ' Lets the form handle a close request mid-run. Application settings are
                    ' restored before leaving.
                    Application.DoEvents()
                    If _isClosing Then
                        AddinGlobals.ExcelApp.ScreenUpdating = True
                        AddinGlobals.ExcelApp.DisplayAlerts = True
                        AddinGlobals.ExcelApp.AskToUpdateLinks = True
                        Exit Sub
                    End If

                    ' A workbook already open is reused and left open afterwards. It is not closed
                    ' or saved by this routine.
                    If openFullNames.Contains(filePath) Then
                        wb = app.Workbooks(IO.Path.GetFileName(filePath))
                    Else
                        ' Excel cannot hold two workbooks with the same file name, so a file whose
                        ' name matches an open workbook from another folder is skipped.
                        If openNames.Contains(IO.Path.GetFileName(filePath)) Then
                            MsgBox("已打开同名工作簿：" & IO.Path.GetFileName(filePath) & "，无法打开文件：" & filePath & "，已跳过！", MsgBoxStyle.Critical, "学习交流QQ群123456789")
                            Continue For
                        End If
                        Try
                            wb = app.Workbooks.Open(filePath, False)
                        Catch ex As Exception
                            ' Failures mentioning a password are skipped silently. Other open
                            ' errors are reported.
                            If Not ex.Message.Contains("密码") Then
                                AddinGlobals.ReportError()
                            End If
                            Continue For
                        End Try
                    End If

                    ' Toggling TopMost brings the form back in front of the workbook Excel just
                    ' opened.
                    Me.TopMost = True
                    Me.Activate()
                    Me.TopMost = False
                    changed = False
                    sheetNames = New List(Of String)

                    If YC_R1.Checked Then
                        ' Names are separated by "/". For example, "Sheet1/Data" gives two names.
                        ' Names absent from this workbook are filtered out by SheetExists below.
                        sheetNames = namesText.Split("/"c).ToList()
                    End If
                    If YC_R2.Checked Then
                        sheetName = ""
                        For j = 1 To wb.Sheets.Count
                            sheetName = CStr(wb.Sheets(j).Name)
                            ' The whole input is one case-sensitive substring and is not split on
                            ' "/".
                            If sheetName.Contains(namesText) Then
                                sheetNames.Add(sheetName)
                            End If
                        Next
                    End If
                    If YC_R3.Checked Then
                        excludedNames = namesText.Split("/"c)
                        For Each sheet As Object In wb.Sheets
                            ' Exclusions must match a sheet name exactly, including case.
                            If Not excludedNames.Contains(CStr(sheet.Name)) Then
                                sheetNames.Add(CStr(sheet.Name))
                            End If
                        Next
                    End If

                    For Each name As String In sheetNames
                        If ExcelHelper.SheetExists(wb, name) Then
                            foundCount = foundCount + 1
                            If wb.ProtectStructure Then
                                MsgBox(wb.FullName & "文件中有工作表处于隐藏中！", MsgBoxStyle.Information, "学习交流QQ群123456789")
                                If Not openFullNames.Contains(wb.FullName) Then
                                    wb.Close(False)
                                    wb = Nothing
                                End If
                                Exit For
                            ElseIf CountVisibleSheets(wb) > 1 Then
                                ' A sheet already at the target state is not reassigned but is
                                ' still counted as hidden.
                                If wb.Sheets(name).Visible <> visibility Then
                                    wb.Sheets(name).Visible = visibility
                                End If
                                changed = True
                                hiddenCount = hiddenCount + 1
                            End If
                        End If
                    Next

                    ' Only workbooks opened here are closed. They are saved only if some sheet was
                    ' counted as hidden.
                    If wb IsNot Nothing AndAlso Not openFullNames.Contains(wb.FullName) Then
                        wb.Close(changed)
                    End If
                    wb = Nothing
                Next

                app.ScreenUpdating = True
                app.AskToUpdateLinks = True
                app.DisplayAlerts = True
                app.EnableEvents = True
                SetControlsEnabled(False)
                AddinGlobals.SelectionCache = Nothing
                If Not AddinGlobals.IsInitialized Then
                    Me.Close()
                End If

                ' foundCount covers every matched name in all files. The total reported below can
                ' be smaller.
                If foundCount = 0 Then
                    If YC_R1.Checked Then
                        MsgBox("没有找到名称为“" & namesText & "”的工作表！", MsgBoxStyle.Information, "学习交流QQ群123456789")
                    End If
                    If YC_R2.Checked Then
                        MsgBox("没有找到名称包含“" & namesText & "”的工作表！", MsgBoxStyle.Information, "学习交流QQ群123456789")
                    End If
                    If YC_R3.Checked Then
                        MsgBox("没有找到名称不是“" & namesText & "”的工作表！", MsgBoxStyle.Information, "学习交流QQ群123456789")
                    End If
                Else
                    MsgBox(String.Format("共隐藏了{0}个工作表！", hiddenCount), MsgBoxStyle.Information, "学习交流QQ群123456789")
                End If
                app = Nothing
            Catch ex As Exception
                AddinGlobals.ExcelApp.EnableEvents = True
                AddinGlobals.ExcelApp.ScreenUpdating = True
                AddinGlobals.ExcelApp.DisplayAlerts = True
                AddinGlobals.ExcelApp.AskToUpdateLinks = True
                SetControlsEnabled(False)
                MsgBox("出错了！错误号：" & CStr(Err.Number) & "，错误描述：" & Err.Description & "，出错文件：" & filePath, MsgBoxStyle.Information, "学习交流QQ群123456789")
                Try
                    If wb IsNot Nothing AndAlso openFullNames IsNot Nothing AndAlso Not openFullNames.Contains(wb.FullName) Then
                        wb.Close(False)
                    End If
                Catch
                End Try
                wb = Nothing
            End Try
        End Sub
    End Class
End Namespace
