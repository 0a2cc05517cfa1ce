Imports Microsoft.Office.Interop

Namespace EXCEL必备工具箱
Partial Public Class GSTY
    Inherits System.Windows.Forms.Form

    Private Sub RunExcelTask(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim 当前工作表 As Excel.Worksheet
        Dim 年份 As String
        Dim 自然日, 时间格式, 进程选项 As Boolean
        Dim 内容变量 As Object
        Dim 时间分隔符 As String
        Dim 日在前 As Boolean
        Dim 第一部分, 第二部分, 第三部分 As Integer
        Dim 日期格式字符串 As String
        Dim 样式 As Integer
        Dim 原时间 As String
        Dim 已识别 As Boolean
        Dim 文本数字 As Boolean
        Try
            Dim 所选区域 As Excel.Range = Nothing '定义变量作为范围变量
            ' Anything other than the expected selection type ends the task silently.
            If TypeName(ExcelExport.AddinGlobals.ExcelApp.Selection) <> CStr(GetResourceByIndex(8906)) Then Exit Sub
            If ExcelExport.AddinGlobals.ExcelApp.Workbooks.Count = 0 Then Exit Sub
            所选区域 = CType(ExcelExport.AddinGlobals.ExcelApp.Selection, Excel.Range)
            当前工作表 = CType(所选区域.Parent, Excel.Worksheet)
            所选区域 = ExcelExport.AddinGlobals.ExcelApp.Intersect(所选区域, 当前工作表.UsedRange)
            年份 = ""
            自然日 = WB.Checked
            时间格式 = cLWZF.Checked
            文本数字 = GetXsCheckBox(Me).Checked
            进程选项 = GetToggleCheckBox(Me).Checked
            时间分隔符 = CStr(IIf(chkYS.Checked, ComboYS.Text, ""))
            日在前 = GetYsRadioButton1(Me).Checked
            日期格式字符串 = ""
            样式 = 0
            ' These checks run in order, so a later checked option overrides an earlier one. With
            ' none checked, the format is empty and the style stays 0.
            If RadioButton1.Checked Then
                ' Only style 1 varies with the 自然日 option.
                If 自然日 Then
                    日期格式字符串 = StringResources.StringResources.GetString(236696)
                Else
                    日期格式字符串 = CStr(GetResourceByIndex(236720))
                End If
                样式 = 1
            End If
            If GetRadioButton2(Me).Checked Then
                日期格式字符串 = StringResources.StringResources.GetString(236740)
                样式 = 2
            End If
            If RadioButton3.Checked Then
                日期格式字符串 = StringResources.StringResources.GetString(236764)
                样式 = 3
            End If
            If GetRadioButton4(Me).Checked Then
                日期格式字符串 = StringResources.StringResources.GetString(236786)
                样式 = 4
            End If
            If GetRadioButton5(Me).Checked Then
                日期格式字符串 = StringResources.StringResources.GetString(236810)
                样式 = 5
            End If
            If GetRadioButton6(Me).Checked Then
                日期格式字符串 = StringResources.StringResources.GetString(236828)
                样式 = 6
            End If
            If GetRadioButton7(Me).Checked Then
                日期格式字符串 = StringResources.StringResources.GetString(236846)
                样式 = 7
            End If
            If RadioButton8.Checked Then
                日期格式字符串 = StringResources.StringResources.GetString(236866)
                样式 = 8
            End If
            If GetRadioButton9(Me).Checked Then
                日期格式字符串 = StringResources.StringResources.GetString(236882)
                样式 = 9
            End If
            If Not ExcelExport.AddinGlobals.IsInitialized Then
                Me.Close()
            End If
            原时间 = ""
            ' Intersect returns Nothing when the selection lies wholly outside the used range.
            If 所选区域 Is Nothing Then
                MsgBox(StringResources.StringResources.GetString(236900), MsgBoxStyle.Information, StringResources.StringResources.GetString(380))
                Exit Sub
            End If
            ' The backup is taken before any cell is written.
            SheetExport.ExcelSheetExporter.BackupRange(所选区域, 0)
            ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = False  '关闭屏幕刷新，使代码加速
            已识别 = False
            For Each 单元格 As Excel.Range In 所选区域
                内容变量 = 单元格.Value
                ' Error cells and values of the resource-named type are skipped before any
                ' parsing.
                If Validation.ExcelHelper.IsCellError(内容变量) Or TypeName(内容变量) = StringResources.StringResources.GetString(92380) Then Continue For
                If 时间分隔符 <> "" Then
                    已识别 = False
                    ' For text, the length before and after the named call on the value must
                    ' differ by exactly 2. The other case accepts the special separator with a 6-
                    ' or 8-character number that has no separator at all.
                    If (TypeName(内容变量) = StringResources.StringResources.GetString(10292) AndAlso Len(内容变量) - Len(CallByName(内容变量, StringResources.StringResources.GetString(80840), CallType.Method, 时间分隔符, "")) = 2) OrElse (时间分隔符 = StringResources.StringResources.GetString(93704) AndAlso IsNumeric(内容变量) AndAlso (Len(CStr(内容变量)) = 6 Or Len(CStr(内容变量)) = 8)) Then
                        ' This branch reads fixed positions. For 6 characters the year is 2000
                        ' plus the last two digits, so 010223 gives 01, 02 and 2023. For 8
                        ' characters the last four digits are the year, so 01022023 gives the same
                        ' date.
                        If 时间分隔符 = StringResources.StringResources.GetString(93704) Then
                            第一部分 = CInt(Mid(CStr(内容变量), 1, 2))
                            第二部分 = CInt(Mid(CStr(内容变量), 3, 2))
                            If Len(CStr(内容变量)) = 6 Then
                                第三部分 = CInt(2000 + CDbl(Strings.Right(CStr(内容变量), 2)))
                            End If
                            If Len(CStr(内容变量)) = 8 Then
                                第三部分 = CInt(Strings.Right(CStr(内容变量), 4))
                            End If
                        Else
                            Dim 分段() As String = CType(CallByName(内容变量, CStr(GetResourceByIndex(186416)), CallType.Method, 时间分隔符), String())
                            Try
                                第一部分 = CInt(分段(0))
                                第二部分 = CInt(分段(1))
                                第三部分 = CInt(分段(2))
                            Catch
                                Continue For
                            End Try
                            ' A year-first value is only flagged here, not converted. It keeps its
                            ' original text and is left to IsDate below.
                            If 第一部分 > 1000 AndAlso 第一部分 < 9999 AndAlso 第二部分 > 0 AndAlso 第二部分 < 13 AndAlso 第三部分 > 0 AndAlso 第三部分 <= 31 Then
                                已识别 = True
                            End If
                        End If
                        ' New DateTime throws for a day past the end of its month, such as day 31
                        ' of month 2. The Catch skips only that cell.
                        Try
                            ' Otherwise the year must be the third part, strictly between 1000 and
                            ' 9999. Any other layout skips the cell.
                            If Not 已识别 Then
                                If 第三部分 > 1000 AndAlso 第三部分 < 9999 Then
                                    If 日在前 Then
                                        ' With day first, 25/12/2023 becomes New DateTime(2023,
                                        ' 12, 25).
                                        If 第二部分 < 1 OrElse 第二部分 > 12 OrElse 第一部分 < 1 OrElse 第一部分 > 31 Then Continue For
                                        内容变量 = New DateTime(第三部分, 第二部分, 第一部分)
                                    Else
                                        ' With month first, 12/25/2023 gives the same date.
                                        ' Out-of-range parts skip the cell.
                                        If 第一部分 < 1 OrElse 第一部分 > 12 OrElse 第二部分 < 1 OrElse 第二部分 > 31 Then Continue For
                                        内容变量 = New DateTime(第三部分, 第一部分, 第二部分)
                                    End If
                                Else
                                    Continue For
                                End If
                            End If
                        Catch 转换错误 As Exception
                            InitializeComponents()
                            Continue For
                        End Try
                    End If
                End If
                ' Only non-text six-character numbers whose last two characters match the resource
                ' get the suffix appended before the date test.
                If 文本数字 AndAlso TypeName(内容变量) <> StringResources.StringResources.GetString(10292) AndAlso IsNumeric(内容变量) AndAlso Len(CStr(内容变量)) = 6 AndAlso Strings.Right(CStr(内容变量), 2) = StringResources.StringResources.GetString(236924) Then
                    内容变量 = CStr(内容变量) & CStr(GetResourceByIndex(21820))
                End If
                ' DateTime values built above, and anything Excel already reads as a date, are
                ' written directly.
                If IsDate(内容变量) Then
                    FillRangeValue(单元格, 日期格式字符串, 样式, 自然日, CDate(内容变量), 时间格式, 进程选项)
                Else
                    原时间 = CStr(内容变量)
                    原时间 = Replace(原时间, StringResources.StringResources.GetString(56154), StringResources.StringResources.GetString(12048))
                    原时间 = Replace(原时间, StringResources.StringResources.GetString(236932), CStr(GetResourceByIndex(16858)))
                    原时间 = Replace(原时间, CStr(GetResourceByIndex(188022)), StringResources.StringResources.GetString(12594))
                    原时间 = Replace(原时间, CStr(GetResourceByIndex(64408)), "1")
                    原时间 = Replace(原时间, StringResources.StringResources.GetString(64414), "2")
                    原时间 = Replace(原时间, StringResources.StringResources.GetString(64420), "3")
                    原时间 = Replace(原时间, StringResources.StringResources.GetString(64426), "4")
                    原时间 = Replace(原时间, CStr(GetResourceByIndex(64432)), "5")
                    原时间 = Replace(原时间, StringResources.StringResources.GetString(64438), "6")
                    原时间 = Replace(原时间, StringResources.StringResources.GetString(64444), "7")
                    原时间 = Replace(原时间, CStr(GetResourceByIndex(64450)), "8")
                    原时间 = Replace(原时间, StringResources.StringResources.GetString(64456), "9")
                    原时间 = Replace(原时间, StringResources.StringResources.GetString(100980), "0")
                    原时间 = Replace(原时间, CStr(GetResourceByIndex(100986)), "1")
                    原时间 = Replace(原时间, StringResources.StringResources.GetString(100992), "2")
                    原时间 = Replace(原时间, CStr(GetResourceByIndex(101004)), "3")
                    原时间 = Replace(原时间, StringResources.StringResources.GetString(101010), "4")
                    原时间 = Replace(原时间, CStr(GetResourceByIndex(101016)), "5")
                    原时间 = Replace(原时间, CStr(GetResourceByIndex(101028)), "6")
                    原时间 = Replace(原时间, StringResources.StringResources.GetString(101034), "7")
                    原时间 = Replace(原时间, StringResources.StringResources.GetString(101040), "8")
                    原时间 = Replace(原时间, StringResources.StringResources.GetString(101046), "9")
                    原时间 = Replace(原时间, CStr(GetResourceByIndex(10516)), "0")
                    ' Digit and separator replacements run before this second test so that
                    ' converted characters can parse.
                    If IsDate(原时间) Then
                        FillRangeValue(单元格, 日期格式字符串, 样式, 自然日, CDate(原时间), 时间格式, 进程选项)
                    ElseIf Len(原时间) = 8 AndAlso IsNumeric(原时间) AndAlso InStr(原时间, CStr(GetResourceByIndex(16858))) <= 0 AndAlso IsDate(Mid(原时间, 1, 4) & StringResources.StringResources.GetString(12594) & Mid(原时间, 5, 2) & StringResources.StringResources.GetString(12594) & Mid(原时间, 7, 2)) Then
                        ' Eight plain digits are read as year, month and day, so 20230115 is split
                        ' into 2023, 01 and 15.
                        FillRangeValue(单元格, 日期格式字符串, 样式, 自然日, CDate(Mid(原时间, 1, 4) & StringResources.StringResources.GetString(12594) & Mid(原时间, 5, 2) & StringResources.StringResources.GetString(12594) & Mid(原时间, 7, 2)), 时间格式, 进程选项)
                    ElseIf Len(原时间) = 6 AndAlso IsNumeric(原时间) AndAlso Val(Mid(原时间, 1, 4)) > 1000 AndAlso Val(Mid(原时间, 1, 4)) < 9999 AndAlso Val(Mid(原时间, 5, 2)) >= 1 AndAlso Val(Mid(原时间, 5, 2)) <= 12 Then
                        ' Six digits are read as year and month, and the month must be 1 to 12.
                        ' 202301 takes its day from the appended resource text.
                        FillRangeValue(单元格, 日期格式字符串, 样式, 自然日, CDate(Mid(原时间, 1, 4) & StringResources.StringResources.GetString(12594) & Mid(原时间, 5, 2) & CStr(GetResourceByIndex(236938))), 时间格式, 进程选项)
                    ElseIf InStr(原时间, StringResources.StringResources.GetString(24518)) > 0 AndAlso InStr(原时间, StringResources.StringResources.GetString(12594)) > 0 Then
                        原时间 = Replace(原时间, CStr(GetResourceByIndex(24518)), StringResources.StringResources.GetString(12594))
                        ' Only 6 to 8 characters count here, which is short enough to end in a
                        ' two-digit year.
                        If Len(原时间) >= 6 And Len(原时间) <= 8 Then
                            年份 = Strings.Right(原时间, 2)
                            If IsNumeric(年份) Then
                                ' A two-digit year below 70 gets one century prefix, and 70 or
                                ' above gets the other.
                                If Val(年份) < 70 Then
                                    年份 = StringResources.StringResources.GetString(216486) & 年份
                                Else
                                    年份 = StringResources.StringResources.GetString(236948) & 年份
                                End If
                                原时间 = Strings.Left(原时间, Len(原时间) - 2) & 年份
                            End If
                            ' A value that still fails to parse is left unchanged without notice.
                            If IsDate(原时间) Then
                                FillRangeValue(单元格, 日期格式字符串, 样式, 自然日, CDate(原时间), 时间格式, 进程选项)
                            End If
                        End If
                    End If
                End If
            Next
            ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True   '使Excel界面开始刷新
            ShowMessage(StringResources.StringResources.GetString(236956))
        Catch ex As Exception
            InitializeComponents()
        End Try

    End Sub

End Class
End Namespace
