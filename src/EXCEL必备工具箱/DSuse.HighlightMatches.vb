' Colours and extracts marked sections in a rich-text usage guide, and handles its small buttons
' and links. HighlightMatches locates blocks fenced by a marker line ending in "{" and a closing
' "}" marker line. It colours each block brown and stores its raw text in CodeStr. It then bolds
' and colours keywords blue, using AppendColoredText for each one. CopyCodeClick relies on CodeStr
' having been filled this way before it puts that text on the clipboard.
Namespace EXCEL必备工具箱
Partial Public Class DSuse
    Inherits System.Windows.Forms.Form

    Private Sub HighlightMatches()
        Try
            With RichTextBox2
                .DeselectAll()
                Try
                    CodeStr = ""
                    Dim X_stx As String() = {"2.作用：", "3.参数："}
                    For Each Mark_Str As String In X_stx
                        ' Start_Pos of zero means no block is open, so a block whose opening line
                        ' begins at character 0 is not picked up.
                        Dim Start_Pos As Integer = 0
                        Dim Code_Len As Integer = 0
                        ' Line_Pos is the character offset of line i, adding one separator
                        ' character per line.
                        Dim Line_Pos As Integer = 0
                        For i As Integer = 0 To .Lines.Count - 1
                            ' Matching uses the trimmed line, but offsets and lengths use the
                            ' untrimmed line so they stay aligned with .Text.
                            Dim Line_Str As String = Trim(.Lines(i))
                            If Line_Str.StartsWith(Mark_Str & "{") AndAlso Line_Str.EndsWith("{") Then
                                Start_Pos = Line_Pos
                            End If
                            If Start_Pos > 0 Then
                                ' Code_Len counts the opening line through the closing line, each
                                ' plus one. For example, lines of length 8, 5 and 7 give 9+6+8=23.
                                Code_Len = Code_Len + .Lines(i).Length + 1
                            End If
                            If Line_Str = "}" & Mark_Str AndAlso Start_Pos > 0 Then
                                .Select(Start_Pos, Code_Len)
                                ' Mid is 1-based, hence the +1. CodeStr is overwritten by each
                                ' block found, so the last block of the last marker wins.
                                CodeStr = Mid(.Text, Start_Pos + 1, Code_Len)
                                .SelectionColor = Color.Brown
                                Start_Pos = 0
                                Code_Len = 0
                            End If
                            Line_Pos = Line_Pos + .Lines(i).Length + 1
                        Next
                    Next
                Catch ex As Exception
                End Try

                ' Each call colours only the first occurrence of its keyword.
                AppendColoredText(RichTextBox2, "Keyword01", Color.Blue)
                AppendColoredText(RichTextBox2, "Keyword02", Color.Blue)
                AppendColoredText(RichTextBox2, "Keyword03", Color.Blue)
                AppendColoredText(RichTextBox2, "Keyword04", Color.Blue)
                AppendColoredText(RichTextBox2, "Keyword05", Color.Blue)
                AppendColoredText(RichTextBox2, "Keyword06", Color.Blue)
                AppendColoredText(RichTextBox2, "Keyword07", Color.Blue)
                AppendColoredText(RichTextBox2, "Keyword08", Color.Blue)
                AppendColoredText(RichTextBox2, "Keyword09", Color.Blue)
                AppendColoredText(RichTextBox2, "Keyword10", Color.Blue)
                AppendColoredText(RichTextBox2, "Keyword11", Color.Blue)
                AppendColoredText(RichTextBox2, "Keyword12", Color.Blue)
                .DeselectAll()
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub AppendColoredText(ByRef rTBoxt As RichTextBox, ByVal Strs As String, ByVal color_v1 As Color) '这是标题
        Try
            With rTBoxt
                If Strs <> "" Then
                    ' InStr is 1-based and returns 0 when nothing is found, so after -1 a miss
                    ' becomes -1. The Binary compare makes the search case-sensitive.
                    Dim X As Integer = InStr(rTBoxt.Text, Strs, CompareMethod.Binary) - 1
                    If X >= 0 Then
                        .Select(X, Strs.Length)
                        .SelectionColor = color_v1
                        ' The new font keeps the selection's name and size and only switches it to
                        ' bold.
                        .SelectionFont = New Font(.SelectionFont.Name, .SelectionFont.Size, FontStyle.Bold) '标题加粗
                    End If
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CopyCodeClick(sender As Object, e As EventArgs)
        Try
            ' The PictureBox1 check runs first, so with no picture box the code is never copied,
            ' even if CodeStr is set.
            If PictureBox1 Is Nothing Then
                MsgBox("二维码资源异常为空，无法查看详情", MsgBoxStyle.Information, "提示")
                Return
            ElseIf CodeStr = "" Then
                MsgBox("代码异常为空Nothing，无法查看详情", MsgBoxStyle.Information, "提示")
                Return
            End If
            Clipboard.SetText(CodeStr)
            MsgBox("DS使用说明-代码已复制到剪切板", MsgBoxStyle.Information, "提示")
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub OpenLinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)

        Process.Start("https://docs.example/doc/ds-usage-guide")
    End Sub

    Private Sub ApplyFixedBorder(sender As Object, e As EventArgs)
        Try
            ' sender is late-bound, so a control lacking BackColor or BorderStyle throws, and the
            ' exception is swallowed.
            sender.BackColor = Color.LightCyan
            sender.BorderStyle = BorderStyle.FixedSingle
        Catch ex As Exception
        End Try
    End Sub

    Private Sub RemoveBorder(sender As Object, e As EventArgs)
        Try
            ' This undoes ApplyFixedBorder, resetting the control to a white background with no
            ' border.
            sender.BackColor = Color.White
            sender.BorderStyle = BorderStyle.None
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ShowModeForm(sender As Object, e As EventArgs)
        ' The new form is only handed to RestoreFormState; this method does not show it itself.
        Dim ModeForm As New DSmodeForm
        Validation.ExcelHelper.RestoreFormState(ModeForm)
    End Sub

End Class
End Namespace
