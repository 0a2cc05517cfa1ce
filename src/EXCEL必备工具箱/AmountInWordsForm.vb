Imports Excel = Microsoft.Office.Interop.Excel
Imports ExcelExport
Imports SheetExport
Imports Validation
Namespace EXCEL必备工具箱
Public Class AmountInWordsForm
    Private isLoading As Boolean = True '窗体加载中，不保存设置
    Private onesWords() As String
    Private tensWords() As String
    Private scaleWords() As String
    Private isClosing As Boolean '窗体正在关闭

    Private Sub AmountInWordsForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim 设置1 As String
        Dim 设置2 As String
        Try
            Me.Icon = AddinGlobals.GetFormIcon(Me)
            设置1 = AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(10154) & RadioButton1.Name)
            设置2 = AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(10154) & RadioButton2.Name)
            ' With nothing saved, the Chinese option is the default.
            If 设置1 = "" AndAlso 设置2 = "" Then
                RadioButton1.Checked = True
            Else
                ' Each radio button's saved value is the marker when that button was unchecked. A
                ' marker on RadioButton1 therefore means English was chosen.
                If 设置1 = ResourceStrings.StringTable.GetString(2462) Then RadioButton2.Checked = True
                If 设置2 = ResourceStrings.StringTable.GetString(2462) Then RadioButton1.Checked = True
            End If

            设置1 = AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(10154) & CheckBox1.Name)
            If 设置1 = ResourceStrings.StringTable.GetString(10170) Then CheckBox1.Checked = True
            设置1 = AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(10154) & CheckBox2.Name)
            If 设置1 = ResourceStrings.StringTable.GetString(10170) Then CheckBox2.Checked = True
            设置1 = AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(10154) & CheckBox3.Name)
            If 设置1 = ResourceStrings.StringTable.GetString(10170) Then CheckBox3.Checked = True

            ' SettingExists separates "never saved" from "saved empty", so a saved blank still
            ' clears the designer text.
            If AddinGlobals.SettingExists(ResourceStrings.StringTable.GetString(10154) & TextBox1.Name) Then
                TextBox1.Text = AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(10154) & TextBox1.Name)
            End If
            If AddinGlobals.SettingExists(ResourceStrings.StringTable.GetString(10154) & TextBox2.Name) Then
                TextBox2.Text = AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(10154) & TextBox2.Name)
            End If

            设置1 = AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(10176))
            ' Anything but the marker, including no saved value, picks JG2, which matches the
            ' designer default.
            If 设置1 <> ResourceStrings.StringTable.GetString(10170) Then
                JG2.Checked = True
            Else
                JG1.Checked = True
            End If
            isLoading = False
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try

    End Sub

    Private Sub AmountInWordsForm_FormClosing(sender As Object, e As FormClosingEventArgs)

        isClosing = True

    End Sub
    ''' <summary>
    ''' Button1 is disabled while running, because DoEvents would otherwise let it start a second
    ''' pass.
    ''' </summary>
    Private Sub Disenable(Optional 禁用 As Boolean = False)
        GroupBox1.Enabled = Not 禁用
        GroupBox2.Enabled = Not 禁用
        ProgressBar1.Visible = 禁用
        Button1.Enabled = Not 禁用
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        AddinGlobals.ShowHelp(Me)
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged, CheckBox2.CheckedChanged, CheckBox3.CheckedChanged
        If isLoading Then Exit Sub
        ' Checking an English-only option switches to English mode, since the options are ignored
        ' otherwise.
        If CBool(CallByName(sender, ResourceStrings.StringTable.GetString(10196), CallType.Get)) Then RadioButton2.Checked = True
        AddinGlobals.SaveSetting(CStr(ResourceStrings.StringTable.GetString(10154) & CallByName(sender, ResourceStrings.StringTable.GetString(8238), CallType.Get)), CStr(IIf(CBool(CallByName(sender, ResourceStrings.StringTable.GetString(10196), CallType.Get)), ResourceStrings.StringTable.GetString(10170), "")))
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged, TextBox2.TextChanged
        If isLoading Then Exit Sub
        ' Editing the prefix or suffix also switches to English mode.
        RadioButton2.Checked = True
        AddinGlobals.SaveSetting(CStr(ResourceStrings.StringTable.GetString(10154) & CallByName(sender, ResourceStrings.StringTable.GetString(8238), CallType.Get)), CStr(CallByName(sender, ResourceStrings.StringTable.GetString(10214), CallType.Get)))
    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged, RadioButton1.CheckedChanged
        If Not isLoading Then
            AddinGlobals.SaveSetting(CStr(ResourceStrings.StringTable.GetString(10154) & CallByName(sender, ResourceStrings.StringTable.GetString(8238), CallType.Get)), CStr(IIf(CBool(CallByName(sender, ResourceStrings.StringTable.GetString(10196), CallType.Get)), "", ResourceStrings.StringTable.GetString(2462))))
        End If
    End Sub

    Private Sub JG1_CheckedChanged(sender As Object, e As EventArgs) Handles JG2.CheckedChanged, JG1.CheckedChanged
        If isLoading Then Exit Sub
        AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(10176), CStr(IIf(JG1.Checked, ResourceStrings.StringTable.GetString(10170), "")))
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim 当前工作表 As Excel.Worksheet
        Dim 单元格数 As Integer
        Dim 前缀 As String
        Dim 后缀 As String
        Dim 转大写 As Boolean
        Dim 存右列 As Boolean
        Dim 值 As Object
        Dim 金额 As Decimal
        Dim 结果 As String
        Dim 英文 As Boolean
        Dim 单元格 As Excel.Range
        Try
            Dim Rng As Excel.Range = ExcelHelper.GetSelectedRange(True)
            If Rng Is Nothing Then
                MsgBox(ResourceStrings.StringTable.GetString(10226), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                Exit Sub
            End If

            当前工作表 = CType(Rng.Parent, Excel.Worksheet)
            If ExcelHelper.IsSheetProtected(当前工作表, False) Then
                MsgBox(ResourceStrings.StringTable.GetString(10260), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                Exit Sub
            End If

            单元格数 = CInt(ExcelHelper.CountCells(Rng))
            ' Blank cells in a larger selection are simply skipped. Only a single empty cell is
            ' refused.
            If 单元格数 = 1 AndAlso Rng.Value Is Nothing Then
                MsgBox(ResourceStrings.StringTable.GetString(10226), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                Exit Sub
            End If

            前缀 = ""
            后缀 = ""
            转大写 = False
            ' Prefix, suffix and capitals only apply in English mode.
            If RadioButton2.Checked Then
                If CheckBox1.Checked Then 前缀 = TextBox1.Text
                If CheckBox2.Checked Then 后缀 = TextBox2.Text
                If CheckBox3.Checked Then 转大写 = True
            End If

            存右列 = JG2.Checked
            Disenable(True)
            ProgressBar1.Value = 0
            ' Maximum must equal the number of cells For Each visits. Otherwise ProgressBar1.Value
            ' passes Maximum and throws.
            ProgressBar1.Maximum = 单元格数
            ' Undo data is saved before any cell is written.
            ExcelSheetExporter.SaveUndoData(Rng, 0)
            AddinGlobals.ExcelApp.ScreenUpdating = False

            值 = Nothing
            金额 = 0
            结果 = ""
            英文 = RadioButton2.Checked
            For Each 单元格 In Rng
                ProgressBar1.Value += 1
                ' DoEvents keeps the form responsive and lets a close request set isClosing
                ' mid-loop.
                Application.DoEvents()
                ' On close, Excel's application flags are restored before leaving. Later cells
                ' stay unconverted.
                If isClosing Then
                    AddinGlobals.ExcelApp.ScreenUpdating = True
                    AddinGlobals.ExcelApp.DisplayAlerts = True
                    AddinGlobals.ExcelApp.AskToUpdateLinks = True
                    Exit Sub
                End If

                值 = 单元格.Value
                结果 = ""
                If 值 IsNot Nothing Then
                    If IsNumeric(值) Then
                        If 值.ToString() = ResourceStrings.StringTable.GetString(10292) Then
                            金额 = CDec(值)
                        Else
                            金额 = CDec(值)
                        End If

                        If 英文 Then
                            结果 = DecimaltoEnglish(金额)
                            If 结果 <> "" Then
                                结果 = 前缀 & 结果 & IIf(后缀 <> "", ResourceStrings.StringTable.GetString(7406), "") & 后缀
                                If 转大写 Then 结果 = UCase(结果)
                            End If
                        Else
                            结果 = DecimaltoChinese(金额)
                        End If

                        ' An empty result leaves both the cell and its right neighbour untouched.
                        If 结果 <> "" Then
                            If 存右列 Then
                                单元格.Offset(0, 1).Value = 结果
                            Else
                                单元格.Value = 结果
                            End If
                        End If
                    End If
                End If
            Next

            AddinGlobals.ExcelApp.ScreenUpdating = True
            Disenable(False)
            If Not AddinGlobals.IsInitialized Then Me.Close()
            ExcelSheetExporter.RegisterUndo(ResourceStrings.StringTable.GetString(10308))
        Catch ex As Exception
            Disenable(False)
            AddinGlobals.ReportError()
        End Try
    End Sub

    Private Function DecimaltoEnglish(金额 As Decimal) As String
        Dim 数值 As Decimal
        Dim 文字 As String
        Dim 整数 As Decimal
        Dim 整数文字 As String
        Dim 分 As Integer
        Dim 分文字 As String
        Dim 开头 As String
        Dim 组文字 As String
        Dim 组序 As Integer
        Dim 三位 As Decimal
        数值 = 金额
        文字 = ""
        整数 = 0
        整数文字 = ""
        分 = 0
        分文字 = ""
        Try
            If 数值 < 0 Then
                文字 = ResourceStrings.StringTable.GetString(10332)
                数值 = Math.Abs(数值)
            End If

            整数 = Int(数值)
            If 数值 - 整数 > 0 Then
                分 = CInt(AddinGlobals.ExcelApp.WorksheetFunction.Round(CDbl(数值 - 整数), 2) * 100)
            End If

            If 整数 = 0 Then
                整数文字 = ResourceStrings.StringTable.GetString(10348)
            Else
                开头 = ResourceStrings.StringTable.GetString(7406)
                组文字 = ResourceStrings.StringTable.GetString(7406)
                组序 = 0
                '每三位一组
                Do While 整数 > 0
                    三位 = 整数 Mod 1000
                    If 三位 <> 0 Then
                        组文字 = HundredtoEnglish(CLng(三位)) & scaleWords(组序) & 组文字
                    End If
                    组序 += 1
                    整数 = Int(整数 / 1000)
                Loop
                整数文字 = Trim(开头 & 组文字)
            End If

            ' The plural ending is added only when the cents exceed one.
            If 分 > 0 Then
                分文字 = ResourceStrings.StringTable.GetString(10362) & HundredtoEnglish(分) & ResourceStrings.StringTable.GetString(10376) & IIf(分 > 1, ResourceStrings.StringTable.GetString(10390), "")
            End If
            文字 = 文字 & 整数文字 & 分文字
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
        Return 文字
    End Function

    Private Function HundredtoEnglish(ByVal 数 As Long) As String
        Dim 文字 As String
        文字 = ""
        Try
            If 数 \ 100 > 0 Then
                文字 = onesWords(CInt(数 \ 100)) & ResourceStrings.StringTable.GetString(10396)
                数 = 数 Mod 100
            End If
            ' Values up to 20 index onesWords directly, so it needs entries 0 to 20. tensWords is
            ' only indexed 2 to 9.
            If 数 <= 20 Then
                文字 = 文字 & onesWords(CInt(数))
            Else
                文字 = 文字 & tensWords(CInt(数 \ 10))
                数 = 数 Mod 10
                文字 = 文字 & onesWords(CInt(数))
            End If
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
        Return 文字
    End Function


    Public Function DecimaltoChinese(ByVal 金额 As Decimal) As String
        Dim 单位串 As String
        Dim 数字串 As String
        Dim 分值串 As String
        Dim 位 As Integer
        Dim 总位数 As Integer
        Dim 数字值 As Integer
        Dim 字 As String
        Dim 单位字 As String
        Dim 结果 As String
        Dim 是零 As Boolean
        Dim 前为零 As Boolean

        DecimaltoChinese = ""
        Try
            ' Magnitudes under one cent return the fixed text with no sign.
            If Math.Abs(金额) < 0.01 Then
                Return ResourceStrings.StringTable.GetString(10416)
            End If

            字 = ""
            If 金额 < 0 Then
                字 = ResourceStrings.StringTable.GetString(10426)
                金额 = Math.Abs(金额)
            End If
            单位串 = ResourceStrings.StringTable.GetString(10436)
            数字串 = ResourceStrings.StringTable.GetString(10474)
            '以分为单位的整数
            分值串 = CStr(CDec(AddinGlobals.ExcelApp.WorksheetFunction.Round(CDbl(金额 * 100), 0)))
            位 = Len(分值串)
            总位数 = 位
            结果 = 字
            前为零 = False
            是零 = False
            Do While 位 >= 1
                数字值 = CInt(Mid(分值串, 总位数 - 位 + 1, 1))
                字 = Mid(数字串, 数字值 + 1, 1)
                单位字 = Mid(单位串, 位 - 1 + 1, 1)
                位 = 位 - 1
                是零 = (数字值 = 0)
                ' A zero digit is skipped unless its unit is one of the three tested here. Those
                ' units must appear even inside a run of zeros.
                If Not 是零 Or 单位字 = ResourceStrings.StringTable.GetString(10498) Or 单位字 = ResourceStrings.StringTable.GetString(10504) Or 单位字 = ResourceStrings.StringTable.GetString(10510) Then
                    If 前为零 Then
                        If 是零 Then
                            ' Skips this unit when the result already ends in the other tested
                            ' unit, so the two never stand back to back after an all-zero group.
                            If Not (单位字 = ResourceStrings.StringTable.GetString(10504) And Strings.Right(结果, 1) = ResourceStrings.StringTable.GetString(10498)) Then
                                结果 = 结果 & 单位字
                            End If
                        Else
                            结果 = 结果 & ResourceStrings.StringTable.GetString(10516) & 字 & 单位字
                        End If
                    Else
                        If 是零 Then
                            结果 = 结果 & 单位字
                        Else
                            结果 = 结果 & 字 & 单位字
                        End If
                    End If
                End If
                前为零 = 是零 And 单位字 <> ResourceStrings.StringTable.GetString(10510)
            Loop

            ' The closing string is added unless the result already ends in this unit.
            If Strings.Right(结果, 1) <> ResourceStrings.StringTable.GetString(10522) Then
                结果 = 结果 & ResourceStrings.StringTable.GetString(10528)
            End If

            DecimaltoChinese = 结果
        Catch ex As Exception
        End Try
    End Function

End Class

End Namespace
