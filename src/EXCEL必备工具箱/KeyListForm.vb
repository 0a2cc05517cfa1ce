Namespace EXCEL必备工具箱
    ' The key dialog SheetExportForm opens (New KeyListForm, Owner = the form): no piece of it
    ' survived. It lists the keys checked; OK hands the checked keys back as the owner's KeyList,
    ' the exit button sets the owner's IsQuitZDkey.
    Public Class KeyListForm
        Inherits Form

        Friend WithEvents CheckedListBox1 As New CheckedListBox With {.Name = "CheckedListBox1", .CheckOnClick = True, .Location = New Point(12, 12), .Size = New Size(300, 300)}
        Friend WithEvents ConfirmButton As New Button With {.Name = "ConfirmButton", .Text = "ConfirmButton", .Location = New Point(12, 320), .Size = New Size(140, 30)}
        Friend WithEvents ExitButton As New Button With {.Name = "ExitButton", .Text = "ExitButton", .Location = New Point(172, 320), .Size = New Size(140, 30)}

        Public Sub New()
            Me.ClientSize = New Size(324, 362)
            Me.Controls.AddRange(New Control() {CheckedListBox1, ConfirmButton, ExitButton})
            Me.StartPosition = FormStartPosition.CenterParent
        End Sub

        Private Sub ConfirmButton_Click(sender As Object, e As EventArgs) Handles ConfirmButton.Click
            Dim owner As SheetExportForm = CType(Me.Owner, SheetExportForm)
            owner.KeyList = CheckedListBox1.CheckedItems.Cast(Of Object)().Select(Function(o) CStr(o)).ToList()
            Me.Close()
        End Sub

        Private Sub ExitButton_Click(sender As Object, e As EventArgs) Handles ExitButton.Click
            CType(Me.Owner, SheetExportForm).IsQuitZDkey = True
            Me.Close()
        End Sub
    End Class
End Namespace
