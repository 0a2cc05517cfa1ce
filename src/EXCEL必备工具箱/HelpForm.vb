Imports System.IO
Imports ExcelExport

Namespace EXCEL必备工具箱
    Partial Public Class HelpForm
        Inherits System.Windows.Forms.Form

        Friend WithEvents TreeView1 As TreeView
        Friend WithEvents TextBox1 As TextBox
        Friend WithEvents Label1 As Label
        Friend WithEvents GroupBox1 As GroupBox
        Friend WithEvents Button1 As Button
        Friend WithEvents ToolTip1 As ToolTip
        Friend WithEvents Label2 As Label
        Friend WithEvents Label3 As Label
        Friend WithEvents Button2 As Button
        Friend WithEvents Label4 As Label

        Private dpiScale As Double

        Private Sub HelpForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
            Try
                ' Panel1 keeps its size when the window resizes. PerformLayout forces the split
                ' layout now, so the Panel2 sizes read below are current.
                SplitContainer1.FixedPanel = FixedPanel.Panel1
                SplitContainer1.PerformLayout()
                ' The text box fills Panel2 to the right of Label1, less a scaled margin. For
                ' example, a width of 400, a label of 80 and a dpiScale of 1.5 give 400 - 80 - 15
                ' = 305.
                TextBox1.Width = CInt(SplitContainer1.Panel2.Width - Label1.Width - 10 * dpiScale)
                WebBrowser1.Height = CInt(SplitContainer1.Panel2.ClientRectangle.Height - Label1.Top * dpiScale)
                TreeView1.Height = CInt(SplitContainer1.Panel2.Height - GroupBox1.Top - 10 * dpiScale)
                GroupBox1.Width = CInt(TreeView1.Width - 10 * dpiScale)
                Label2.Location = New Point(CInt(WebBrowser1.Location.X + 50 * dpiScale), CInt(WebBrowser1.Location.Y + 50 * dpiScale))
                GroupBox1.Width = TreeView1.Width
            Catch ex As Exception
                If Err.Number <> 0 Then
                    AddinGlobals.ReportError()
                End If
            End Try
        End Sub

        Private Sub 表格化合并_Click(sender As Object, e As EventArgs) Handles 表格化合并.Click
            Dim 表格 As New ExcelReportForm
            表格.Show()
        End Sub

        Private Sub RadioButton2_Click(sender As Object, e As EventArgs) Handles RadioButton2.Click
            Dim path As String = AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(428388))
            Dim valid As Boolean = True
            Try
                If RadioButton2.Checked Then
                    ' An empty stored path and a missing file both make the choice invalid.
                    If path <> "" Then
                        ' The suffix is joined by plain concatenation, so no separator is added
                        ' between the path and it.
                        If Not File.Exists(path & ResourceStrings.StringTable.GetString(428232)) Then
                            valid = False
                        End If
                    Else
                        valid = False
                    End If
                End If
                If valid Then
                    AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(428408), ResourceStrings.StringTable.GetString(10170))
                Else
                    ' Setting Checked in code does not raise Click, so the first mode is saved
                    ' here directly.
                    RadioButton1.Checked = True
                    AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(428408), ResourceStrings.StringTable.GetString(2462))
                    MsgBox(ResourceStrings.StringTable.GetString(488248), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                End If
            Catch ex As Exception
                If Err.Number <> 0 Then
                    AddinGlobals.ReportError()
                End If
            End Try
        End Sub

        Private Sub RadioButton1_Click(sender As Object, e As EventArgs) Handles RadioButton1.Click
            AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(428408), ResourceStrings.StringTable.GetString(2462))
        End Sub

        Private Sub AboutLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles AboutLink.LinkClicked
            Dim 视图 As New AboutForm
            ' The form hides rather than closes, so it stays loaded while the about window shows.
            Me.Hide()
            视图.Show()
        End Sub

        Private Sub WebBrowser1_DocumentCompleted(sender As Object, e As EventArgs) Handles WebBrowser1.DocumentCompleted
            WebBrowser1.Refresh()
        End Sub

        Private Sub TreeView1_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterSelect
        End Sub
    End Class
End Namespace
