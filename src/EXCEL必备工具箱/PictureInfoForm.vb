Imports System.IO

Namespace EXCEL必备工具箱
Partial Public Class PictureInfoForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents RadioFold As RadioButton
    Friend WithEvents Label17 As Label
    Friend WithEvents IncludeImagesCheckBox As CheckBox
    Friend WithEvents Radiofiles As RadioButton
    Friend WithEvents Button4 As Button
    Friend WithEvents Button5 As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents LinkLabel1 As LinkLabel
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label

    Private _isClosing As Boolean

    '窗体关闭时要执行的代码
    Private Sub MarkClosing(sender As Object, e As FormClosingEventArgs)
        _isClosing = True

    End Sub

    ''' <summary>
    ''' Passing True hides both option areas and shows only the progress bar; the default of False
    ''' restores the options and hides the bar, so one call switches the whole layout.
    ''' </summary>
    Private Sub SetOptionsEnabled(Optional showProgress As Boolean = False)
        GroupBox1.Visible = Not showProgress
        ProgressBar1.Visible = showProgress
        Panel1.Visible = Not showProgress
    End Sub

    '窗体顶部退出
    Private Sub HandleHelpClick(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub HandleRunClick(sender As Object, e As EventArgs) Handles Button2.Click
        AppContext.ErrorReporter.ShowHelp(Me)

    End Sub

    Private Sub ApplyFormCaption(sender As Object, e As EventArgs)
        Me.Text = AppContext.AddinGlobals.GetFormTitle(Me)
    End Sub

    ''' <summary>
    ''' Returns FullName unchanged when its extension is one of the listed picture types, otherwise
    ''' an empty string.
    ''' </summary>
    Public Function GetFullPICName(ByVal FullName As String) As String
        Dim ff As String = Path.GetExtension(FullName)
        GetFullPICName = ""

        Try
            ' ff keeps the leading dot, so ".jpeg" needs a five-character check. Its last four
            ' characters are "jpeg", which matches none of the four-character tests.
            If LCase(Strings.Right(ff, 4)) = ".jpg" OrElse LCase(Strings.Right(ff, 4)) = ".png" OrElse LCase(Strings.Right(ff, 5)) = ".jpeg" OrElse LCase(Strings.Right(ff, 4)) = ".bmp" OrElse LCase(Strings.Right(ff, 4)) = LCase(StringResources.StringResources.GetString(108456)) OrElse LCase(Strings.Right(ff, 4)) = ".gif" Then
                GetFullPICName = FullName
            End If
        Catch ex As Exception

        End Try

        Return GetFullPICName
    End Function

End Class
End Namespace
