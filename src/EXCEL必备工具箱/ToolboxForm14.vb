' Part of a form that enables or disables its inputs around processing, shows the progress bar
' only while busy, and notes when closing starts.
Namespace EXCEL必备工具箱
Partial Public Class ToolboxForm14
    Inherits System.Windows.Forms.Form

    Friend WithEvents Radiofiles As RadioButton
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents HighlightCheck As CheckBox
    ''' <summary>
    ''' Set True on closing; nothing here resets it.
    ''' </summary>
    Private _isClosing As Boolean

    Private Sub HandleTabDrawItem(sender As System.Object, e As System.Windows.Forms.DrawItemEventArgs)
        ExcelExport.AddinGlobals.DrawTabHeader(Me, TabControl1, e)
    End Sub

    Private Sub HandleFormClosing(sender As Object, e As FormClosingEventArgs)
        _isClosing = True
    End Sub

    ''' <summary>
    ''' With no argument, inputs are enabled and the progress bar hidden; True reverses both.
    ''' </summary>
    Private Sub SetControlsEnabled(Optional isProcessing As Boolean = False)
        GetFirstButton(Me).Enabled = Not isProcessing
        GroupBox1.Enabled = Not isProcessing
        TabControl1.Enabled = Not isProcessing
        ProgressBar1.Visible = isProcessing
    End Sub

    Private Sub HandleFormLoad(sender As Object, e As EventArgs)
        MethodCaller.Bind(Me, MethodCaller.Close)
    End Sub

End Class
End Namespace
