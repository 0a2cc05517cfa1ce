Namespace EXCEL必备工具箱
Partial Public Class SheetRenameForm
    Inherits System.Windows.Forms.Form

    Public WithEvents Button1 As Button
    Public WithEvents XHtext As TextBox
    Public WithEvents SHtext As TextBox
    Public WithEvents Label24 As Label
    Public WithEvents Label23 As Label
    Public WithEvents DataTextBox As TextBox
    Public WithEvents Label22 As Label

    ''' <summary>
    ''' Once set, _isClosing is never cleared here, so it stays True for the rest of this form's
    ''' life.
    ''' </summary>
    Private Sub HandleFormClosing(ByVal sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs)
        _isClosing = True
    End Sub

    ''' <summary>
    ''' Passing True marks a job as running: the option panels, tabs and Button1 are switched off
    ''' and the progress bar is shown. Calling with no argument defaults to False, which undoes all
    ''' of this, so one call restores the form after a job.
    ''' </summary>
    Private Sub SetGroupsEnabled(Optional a As Boolean = False)
        GroupBox6.Enabled = Not a
        GroupBox2.Enabled = Not a
        TabControl1.Enabled = Not a
        ProgressBar1.Visible = a
        Button1.Enabled = Not a
    End Sub

    Private Sub HandleTabDrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)
        Dim TabC As TabControl = TryCast(Me.TabControl1, TabControl)
        Global.ExcelExport.AddinGlobals.DrawTabHeader(Me, TabC, e)
        TabControl1 = TabC
    End Sub

    Private Sub HandleCheckChanged(sender As Object, e As EventArgs)
        ' GroupBox1 is visible only while Achk is ticked, and is hidden again when it is unticked.
        If Achk.Checked = True Then
            GroupBox1.Visible = True
        Else
            GroupBox1.Visible = False
        End If
    End Sub

    Private Sub XHtext_CheckedChanged(sender As Object, e As EventArgs)
        SxT()
    End Sub

    Private Sub HandleKeyDown(sender As Object, e As KeyEventArgs)
        SxT()
    End Sub
End Class
End Namespace
