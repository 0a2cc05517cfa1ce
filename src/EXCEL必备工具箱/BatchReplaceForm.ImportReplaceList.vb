Imports System.IO
Imports System.Text
Imports ExcelExport
Imports Validation

Namespace EXCEL必备工具箱
Partial Class BatchReplaceForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Button4 As Button
    Friend WithEvents ToolTip1 As ToolTip

    Private Sub ImportButtonClick(sender As Object, e As EventArgs)
        Dim dialog As OpenFileDialog
        Dim lastFolder As String, fileText As String
        Dim lines As String(), parts As String()
        Dim grid As DataGridView
        Dim lastIndex As Integer, i As Integer
        Try
            Dim fileName As String = ""
            dialog = New OpenFileDialog()
            lastFolder = AddinGlobals.ReadSetting("")
            If My.Computer.FileSystem.DirectoryExists(lastFolder) Then
                dialog.InitialDirectory = lastFolder
            End If
            dialog.Filter = ""
            dialog.Title = ""
            ' The form is hidden while the file dialog is open and shown again on both the cancel
            ' and the OK path.
            Me.Hide()
            If dialog.ShowDialog() <> DialogResult.OK Then
                Me.Show()
                Return
            End If
            fileName = dialog.FileName
            ' The chosen file's folder is stored so the next import opens there.
            AddinGlobals.SaveSetting("", AddinGlobals.GetParentPath(fileName))
            Me.Show()
            fileText = File.ReadAllText(fileName, Encoding.GetEncoding(""))
            If fileText = "" Then Return
            If Not fileText.Contains("") Then Return
            If Not fileText.Contains("") Then Return
            lines = ExcelHelper.SplitByDelimiter(fileText, "")
            grid = DataGridView1
            ' Commits any pending cell edit before the rows are cleared and refilled.
            grid.EndEdit()
            If lines.Length > 0 Then
                grid.Rows.Clear()
            End If
            If lines.Length > 1 Then
                ' Grid row i matches line i, so a blank line or one without exactly two fields
                ' leaves an empty row.
                grid.Rows.Add(lines.Length - 1)
            End If
            lastIndex = lines.Length - 1
            For i = 0 To lastIndex
                If lines(i) <> "" Then
                    parts = ExcelHelper.SplitByDelimiter(lines(i), "")
                    If parts.Length = 2 Then
                        DataGridView1(0, i).Value = parts(0)
                        DataGridView1(1, i).Value = parts(1)
                    End If
                End If
            Next
            grid = Nothing
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub UpdateModeItems(sender As Object, e As EventArgs)
        Dim selected As Integer
        ' While _isDataLoaded is set, tab changes are neither saved nor applied to FW.
        If _isDataLoaded Then Return
        AddinGlobals.SaveSetting("", CStr(TabControl1.SelectedIndex))
        If TabControl1.SelectedIndex = 0 Then
            selected = FW.SelectedIndex
            ' Index 3 is the item about to be removed, so the selection falls back to 0.
            If selected = 3 Then
                selected = 0
            End If
            ' The item-count checks keep repeated tab switches from removing or adding the item
            ' twice.
            If FW.Items.Count = 4 Then
                FW.Items.Remove("")
                FW.SelectedIndex = selected
            End If
        Else
            If FW.Items.Count = 3 Then
                FW.Items.Add("")
            End If
        End If
    End Sub

    Private Sub PictureBoxMouseDown(sender As Object, e As MouseEventArgs)
        Try
            Dim g As Graphics = 对照表.CreateGraphics()
            Dim rect As Rectangle = PictureBox1.Bounds
            ' Inflating by 2 draws just outside the picture, e.g. 100x50 at (10,10) becomes 104x54
            ' at (8,8).
            rect.Inflate(2, 2)
            g.DrawRectangle(Pens.Red, rect)
            g.Dispose()
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub ToggleMultiLineCheckBox(sender As Object, e As EventArgs)
        If ZenZi.Checked Then
            multiLineCheckBox.Enabled = True
        Else
            multiLineCheckBox.Enabled = False
        End If
    End Sub

    Private Sub OpenRegExTestLink(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Call New RegExTest().Show()
    End Sub

    Private Sub PictureBoxPaint(sender As Object, e As EventArgs)
        Dim rect As Rectangle
        Try
            Dim g As Graphics = 对照表.CreateGraphics()
            rect = PictureBox1.Bounds
            rect.Inflate(2, 2)
            ' Redraws the same rectangle in the form's back colour, covering the red outline.
            Dim borderPen As New Pen(Me.BackColor)
            g.DrawRectangle(borderPen, rect)
            g.Dispose()
            borderPen.Dispose()
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub
End Class
End Namespace
