Imports System.Text.RegularExpressions

Namespace EXCEL必备工具箱
    ''' <summary>
    ''' The regular-expression test window that the find/replace and locate tools open from their
    ''' "test" link: a pattern, a text, and the matches of the pattern in the text.
    ''' </summary>
    Public Class RegExTest
        Inherits System.Windows.Forms.Form

        Friend WithEvents PatternTextBox As New TextBox With {.Location = New Point(8, 8), .Size = New Size(360, 21)}
        Friend WithEvents InputTextBox As New TextBox With {.Location = New Point(8, 36), .Size = New Size(360, 80), .Multiline = True}
        Friend WithEvents TestButton As New Button With {.Location = New Point(376, 7), .Size = New Size(75, 23)}
        Friend WithEvents ResultListBox As New ListBox With {.Location = New Point(8, 124), .Size = New Size(443, 120)}

        Public Sub New()
            Me.ClientSize = New Size(460, 252)
            Me.Controls.AddRange(New Control() {PatternTextBox, InputTextBox, TestButton, ResultListBox})
        End Sub

        Private Sub TestButton_Click(sender As Object, e As EventArgs) Handles TestButton.Click
            ResultListBox.Items.Clear()
            Try
                For Each m As Match In Regex.Matches(InputTextBox.Text, PatternTextBox.Text)
                    ResultListBox.Items.Add(m.Value)
                Next
            Catch ex As ArgumentException
                ResultListBox.Items.Add(ex.Message)
            End Try
        End Sub
    End Class
End Namespace
