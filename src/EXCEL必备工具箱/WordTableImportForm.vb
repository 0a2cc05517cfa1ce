Imports Word = Microsoft.Office.Interop.Word

Namespace EXCEL必备工具箱
Partial Public Class WordTableImportForm
    Inherits Form

    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents EnableCheckBox As CheckBox
    Friend WithEvents XQ1 As RadioButton
    Friend WithEvents XQ2 As RadioButton
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Button4 As Button
    Friend WithEvents PathTextBox As TextBox
    Friend WithEvents Button5 As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents Label4 As Label
    Friend WithEvents TQ2 As RadioButton
    Friend WithEvents TQ1 As RadioButton
    Friend WithEvents Label7 As Label

    Public WordApp As Word.Application
    Private _isClosing As Boolean

    ''' <summary>
    ''' Runs while the form closes. Every exception is swallowed, so a failing Word call never stops
    ''' the window from closing.
    ''' </summary>
    Private Sub QuitWordOnClose(sender As Object, e As FormClosingEventArgs)
        Try
            _isClosing = True
            If Not EnsureWordRunning() Then
                Try
                    WordApp.Quit()
                    ' The field is cleared only after Quit returns without error.
                    WordApp = Nothing
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' True locks the three option groups and Button1 and shows the progress bar. The default False
    ''' unlocks them and hides the bar. Other buttons keep their state.
    ''' </summary>
    Private Sub SetGroupsEnabled(Optional 禁用 As Boolean = False)
        GroupBox1.Enabled = Not 禁用
        GroupBox2.Enabled = Not 禁用
        GroupBox3.Enabled = Not 禁用
        ProgressBar1.Visible = 禁用
        Button1.Enabled = Not 禁用
    End Sub

End Class
End Namespace
