Imports System.IO
Imports System.Text

Namespace EXCEL必备工具箱
Partial Public Class BatchReplaceForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents 保存ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 清除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 导入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 导出ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents multiLineCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ZZ_TestTool As System.Windows.Forms.LinkLabel
    Friend WithEvents PT_HLDXX As System.Windows.Forms.CheckBox
    Friend WithEvents DZB_HLDXX As System.Windows.Forms.CheckBox

    Dim _isDataLoaded As Boolean
    Dim _isClosing As Boolean

    Private Sub HandleFormClosing(sender As Object, e As FormClosingEventArgs)
        _isClosing = True
    End Sub

    ''' <summary>
    ''' True disables input and shows the progress bar; no argument restores both.
    ''' </summary>
    Private Sub SetControlsEnabled(Optional Hide_ As Boolean = False)
        TabControl1.Enabled = Not Hide_
        FW.Enabled = Not Hide_
        ProgressBar1.Visible = Hide_
        Button1.Enabled = Not Hide_
    End Sub

    Private Sub HandleDrawTabItem(sender As Object, e As DrawItemEventArgs)
        Dim tabControl As TabControl = TabControl1
        ExcelExport.AddinGlobals.DrawTabHeader(Me, tabControl, e)
        TabControl1 = tabControl
    End Sub

    Private Sub ImportTable(sender As Object, e As EventArgs)
        Dim filePath As String
        Dim content As String
        Dim lines() As String
        Dim parts() As String
        Try
            Me.Icon = ExcelExport.AddinGlobals.GetFormIcon(Me)
            Validation.ExcelHelper.ApplyGridStyle(Me, DataGridView1, True)

            With DataGridView1
                .Columns(0).Width = CInt(.ClientSize.Width / 2)
                ' The second column takes what is left after the first column and the row header;
                ' e.g. width 400, header 41 gives 200 and 159.
                .Columns(1).Width = .ClientSize.Width - .Columns(0).Width - .RowHeadersWidth
            End With

            FW.SelectedIndex = 0

            filePath = Environ(GetResourceString(388)) & ResourceStrings.StringTable.GetString(259584)
            If File.Exists(filePath) Then
                content = File.ReadAllText(filePath, Encoding.GetEncoding(GetResourceString(1274)))
                If content <> "" Then
                    lines = Validation.ExcelHelper.SplitByDelimiter(content, GetResourceString(28186))
                    With DataGridView1
                        If lines.Length > 1 Then
                            ' Indexing below relies on the grid already holding one row, so adding
                            ' one fewer than the line count gives one row per line; e.g. 4 lines
                            ' add 3 rows.
                            .Rows.Add(lines.Length - 1)
                        End If
                        For i As Integer = 0 To lines.Length - 1
                            ' Lines equal to this marker are skipped, leaving their row empty.
                            If lines(i) <> ResourceStrings.StringTable.GetString(259612) Then
                                ' A line without the separator yields one part, so parts(1) throws
                                ' and the catch skips the remaining steps, including the tab
                                ' restore.
                                parts = Validation.ExcelHelper.SplitByDelimiter(lines(i), ResourceStrings.StringTable.GetString(259624))
                                DataGridView1(0, i).Value = parts(0)
                                DataGridView1(1, i).Value = parts(1)
                            End If
                        Next
                    End With
                End If
            End If

            ' Val yields 0 for non-numeric text, which selects the first tab.
            TabControl1.SelectedIndex = CInt(Val(GetStringResource(GetResourceString(259632))))
            If TabControl1.SelectedIndex = 1 Then
                ' Adding only when exactly three items exist keeps repeated loads from duplicating
                ' the fourth entry.
                If FW.Items.Count = 3 Then
                    FW.Items.Add(GetResourceString(22986))
                End If
            End If

            _isDataLoaded = False
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub CloseForm(sender As Object, e As EventArgs)
        Me.Close()
    End Sub
End Class

End Namespace
