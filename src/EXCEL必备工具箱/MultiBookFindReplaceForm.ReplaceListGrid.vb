Imports System.Text
Imports ExcelExport

Namespace EXCEL必备工具箱
Partial Public Class MultiBookFindReplaceForm
    Inherits Form

    Private Sub ShowContextMenuAtControl(sender As Object, e As EventArgs)
        ' Opens the menu at the control's bottom-left corner, in the control's own coordinates.
        ContextMenuStrip1.Show(CType(sender, Control), New Point(0, CInt(sender.Height)))
    End Sub

    Private Sub DUO_PictureBox1_MouseLeave(sender As Object, e As EventArgs)
        Try
            Dim picLab As Graphics = TabPage2.CreateGraphics
            Dim R As Rectangle = DUO_PictureBox1.ClientRectangle
            R.Inflate(2, 2)
            Dim borderPen As New Pen(BorderColor)
            ' Redrawing the same rectangle in BorderColor covers the black outline drawn on hover.
            picLab.DrawRectangle(borderPen, R)
            picLab.Dispose()
            borderPen.Dispose()
        Catch ex As Exception
            MyErrSet()
        End Try
    End Sub

    Private Sub DrawPictureHighlight(sender As Object, e As MouseEventArgs)
        Try
            Dim picLab As Graphics = TabPage2.CreateGraphics
            Dim R As Rectangle = DUO_PictureBox1.ClientRectangle
            R.Inflate(2, 2)
            picLab.DrawRectangle(Pens.Black, R)
            picLab.Dispose()
        Catch ex As Exception
            ResetSettings()
        End Try
    End Sub

    Private Sub RefreshGridData(sender As Object, e As EventArgs)
        Try
            ' Commits the cell still being edited before the rows are cleared.
            DataGridView1.EndEdit()
            DataGridView1.Rows.Clear()
            Dim 文件 = Environ("") & ""
            If IO.File.Exists(文件) Then
                IO.File.Delete(文件)
            End If
        Catch ex As Exception
            MyErrSet()
        End Try
    End Sub

    Private Sub ExportGridToText(sender As Object, e As EventArgs)
        Try
            Dim 序列 = ""
            Dim 行 = ""
            Dim 名称 = ""
            Dim 值 = ""
            With DataGridView1
                ' Commits the cell still being edited so its typed value is included.
                .EndEdit()
                For i = 0 To .Rows.Count - 1
                    行 = ""
                    名称 = CStr(.Rows(i).Cells(0).Value)
                    值 = CStr(.Rows(i).Cells(1).Value)
                    ' Rows with either cell blank are skipped; CStr turns an empty cell into an
                    ' empty string. For example, rows (a, 1), (b, blank) and (c, 3) give
                    ' "a/1;c/3;".
                    If 名称 <> "" AndAlso 值 <> "" Then
                        行 = 名称 & "/" & 值 & ";"
                    End If
                    If 行 <> "" Then
                        序列 = 序列 & 行
                    End If
                Next
            End With

            ' With no complete pair, nothing is written, so any existing file is left as it is.
            If 序列 = "" Then
                MsgBox("", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If

            IO.File.WriteAllText(Environ("") & "", 序列, Encoding.GetEncoding(""))
        Catch ex As Exception
            MyErrSet()
        End Try
    End Sub

    Private Sub SaveGridToFile(sender As Object, e As EventArgs)
        Try
            Dim 序列 = ""
            Dim 行 = ""
            Dim 名称 = ""
            Dim 值 = ""
            With DataGridView1
                .EndEdit()
                For i = 0 To .Rows.Count - 1
                    行 = ""
                    名称 = CStr(.Rows(i).Cells(0).Value)
                    值 = CStr(.Rows(i).Cells(1).Value)
                    If 名称 <> "" AndAlso 值 <> "" Then
                        行 = 名称 & "/" & 值 & ";"
                    End If
                    If 行 <> "" Then
                        序列 = 序列 & 行
                    End If
                Next
            End With

            If 序列 = "" Then
                MsgBox("没有内容可导出", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If

            Dim fileW = ""
            Dim fd As New SaveFileDialog
            Dim pathw As String = CStr(ReadIniValue("最后打开路径"))
            If My.Computer.FileSystem.DirectoryExists(pathw) Then
                fd.InitialDirectory = pathw
            End If
            fd.Filter = ""
            fd.Title = ""
            Me.SendToBack()
            If fd.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                ' The form is reactivated on both the cancel and the save paths.
                Me.Activate()
                Exit Sub
            End If

            fileW = fd.FileName
            ' The folder is remembered before the write, so it is kept even if writing fails.
            AddinGlobals.SaveSetting("最后打开路径", CStr(GetLookupValue(fileW)))
            Me.Activate()
            IO.File.WriteAllText(fileW, 序列, Encoding.GetEncoding(""))
        Catch ex As Exception
            MyErrSet()
        End Try
    End Sub

End Class
End Namespace
