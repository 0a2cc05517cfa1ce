' A form for building a file-naming rule and previewing the resulting name. Choices from ComboBox1
' and ComboBox2 are appended to the rule in TextBox1, and each edit re-renders a sample name in
' TextBox2 from the active workbook's path and name. Button1 saves the rule. The shared
' SetFileName turns a rule into a full path by replacing token words with a sequence number,
' workbook name, date, time and a separator, then stripping characters Windows forbids in file
' names. myRangeChanging keeps the combo handlers from appending anything while Load sets their
' starting indexes.
Namespace EXCEL必备工具箱
Public Class FileNameForm
    '文件命名规则设置
    Private myRangeChanging As Boolean = False      '为True时，两个ComboBox的事件不执行

    Private Sub FileNameForm_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Me.Location = ExcelExport.AddinGlobals.GetFormLocation(Me)
            ' Without this flag, setting SelectedIndex below would fire both handlers and append
            ' the first items to the rule.
            myRangeChanging = True
            ComboBox1.SelectedIndex = 0
            ComboBox2.SelectedIndex = 0
            Dim GZ As String = ExcelExport.AddinGlobals.ReadSetting("")     '读取已保存的命名规则
            If Not GZ = "" Then
                TextBox1.Text = GZ
            End If
            myRangeChanging = False
        Catch ex As Exception
            ExcelExport.AddinGlobals.RestoreExcelState()
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Dim GZ As String = TextBox1.Text     '命名规则
            ' A rule must hold at least one of these tokens to be saved. A rule containing only 小于
            ' (the workbook name) is rejected.
            If GZ.Contains("小于或等于") OrElse GZ.Contains("等于") OrElse GZ.Contains("大于") Then
                ExcelExport.AddinGlobals.SaveSetting("", GZ)   '保存命名规则
                ' The setting is saved before the form closes, so the confirmation appears after
                ' the form is gone.
                Me.Close()
                MsgBox("", MsgBoxStyle.Information, "消息标题")
            Else
                MsgBox("", MsgBoxStyle.Information, "消息标题")
            End If
        Catch ex As Exception
            ExcelExport.AddinGlobals.RestoreExcelState()
        End Try
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        If myRangeChanging = True Then Exit Sub
        Dim GZ As String = TextBox1.Text
        Dim XM As String = ComboBox1.Text
        ' Keeps the same item from appearing twice in the rule; the text box is left unchanged.
        If GZ.Contains(XM) Then     '命名规则中已有该项时提示
            MsgBox("““以此为开头””及““以此为结尾””模式，不支持区域（单行或单列）数据的格式设置！", MsgBoxStyle.Information, "消息标题")
            Exit Sub
        End If
        TextBox1.Text = TextBox1.Text & ComboBox1.Text    '将所选项追加到命名规则
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        If myRangeChanging = True Then Exit Sub
        Dim FGF As String = ""      '要追加的分隔符
        Dim XM As String = ComboBox2.Text
        If XM = "精确匹配" Then
            FGF = ""
        ElseIf XM = "以此开头" Then
            FGF = ""
        ElseIf XM = "以此结尾" Then
            FGF = ""
        End If
        TextBox1.Text = TextBox1.Text & FGF
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()  '关闭窗体
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        TextBox1.Text = "A1"    '填入默认命名规则
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        Try
            If TextBox1.Text = "" Then
                TextBox2.Text = ""
                Exit Sub
            End If
            Dim WBMC As String = ""     '当前工作簿的名称（不含扩展名）
            Dim GSS As String = ""      '当前工作簿的全名
            ' With no workbook open, WBMC stays empty and the fallback folder below is used, so
            ' the preview still renders.
            If ExcelExport.AddinGlobals.ExcelApp.Workbooks.Count > 0 Then
                WBMC = System.IO.Path.GetFileNameWithoutExtension(ExcelExport.AddinGlobals.ExcelApp.ActiveWorkbook.Name)
                Dim SheetName As String = CStr(ExcelExport.AddinGlobals.ExcelApp.ActiveSheet.Name)
                GSS = ExcelExport.AddinGlobals.ExcelApp.ActiveWorkbook.FullName
            End If
            If GSS = "" Then
                GSS = "我的电脑\"
            End If
            If Not GSS.Contains("\") Then
                GSS = "" & GSS
            End If
            If Not GSS.ToLower.Contains("") Then
                GSS = GSS & ""
            End If
            ' 23 is a sample sequence number used only for the preview.
            TextBox2.Text = SetFileName(GSS, WBMC, 23, "", TextBox1.Text)     '显示按规则生成的样例文件名
        Catch ex As Exception
        End Try
    End Sub

    '按命名规则生成新的文件全名，TestString不为空时作为命名规则
    Public Shared Function SetFileName(ByVal FN As String, ByVal WBname As String, ByVal XH As Integer, ByVal FGBZ As String, Optional ByVal TestString As String = "") As String
        ' Starts as the input name, so an empty rule or an exception returns FN unchanged.
        Dim JG As String = FN       '返回的文件全名
        Try
            Dim GZ As String = ExcelExport.AddinGlobals.ReadSetting("")     '已保存的命名规则
            ' A non-empty TestString overrides the saved rule, which is how the preview shows
            ' unsaved edits.
            If TestString <> "" Then
                GZ = TestString
            End If
            If GZ <> "" Then
                Dim A As String = System.IO.Path.GetExtension(FN)     '文件扩展名
                Dim F As String = System.IO.Path.GetDirectoryName(FN)     '文件所在文件夹
                If Not F.EndsWith("\") Then
                    F = F & "\"
                End If
                ' Longer tokens are replaced before the shorter tokens they contain. For example,
                ' with XH=23 and WBname "Book1", the rule "小于或等于_小于" becomes "23_Book1". Replacing
                ' 小于 first would turn it into "Book1或等于_Book1".
                GZ = GZ.Replace("小于或等于", CStr(XH))
                GZ = GZ.Replace("小于", WBname)
                Dim DT As Date = Now
                Dim RQ As String = Format(DT.Year, "") & Format(DT.Month, "") & Format(DT.Day, "")
                Dim SJ As String = Format(DT.Hour, "") & Format(DT.Minute, "") & Format(DT.Second, "")
                GZ = GZ.Replace("大于或等于", RQ)
                GZ = GZ.Replace("大于", SJ)
                ' 等于 goes last because it is a substring of both 小于或等于 and 大于或等于.
                GZ = GZ.Replace("等于", FGBZ)
                '去掉文件名中不允许的字符
                GZ = GZ.Replace("\", "")
                GZ = GZ.Replace("/", "")
                GZ = GZ.Replace(":", "")
                GZ = GZ.Replace("*", "")
                GZ = GZ.Replace("?", "")
                GZ = GZ.Replace("""", "")
                GZ = GZ.Replace("<", "")
                GZ = GZ.Replace(">", "")
                GZ = GZ.Replace("|", "")
                GZ = GZ & A
                ' The 255-character cap covers the name plus extension only, not the folder, and
                ' can cut into the extension.
                If Len(GZ) > 255 Then
                    GZ = Strings.Left(GZ, 255)
                End If
                JG = F & GZ
            End If
        Catch ex As Exception
            ExcelExport.AddinGlobals.RestoreExcelState()
        End Try
        Return JG
    End Function
End Class
End Namespace
