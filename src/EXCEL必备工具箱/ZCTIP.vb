' Small form that sets its icon and texts through AddinGlobals on load, then offers three buttons:
' close, close and open a modal RegistrationForm, or show a message and start using.
Imports ExcelExport

Namespace EXCEL必备工具箱
Public Class ZCTIP

    Private Sub ZCTIP_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Icon = AddinGlobals.GetFormIcon(Me)
        Label1.Text = AddinGlobals.GetText(AddinGlobals.StatusText)
        LinkLabel1.Text = AddinGlobals.GetText("查看我们的" & ChrW(251))
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
        Dim registration As New RegistrationForm()
        registration.ShowDialog()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        MessageBox.Show(Me, "开始使用")
        ' MessageBox.Show is modal, so StartUsing runs only after the user dismisses the message,
        ' and it is passed this form.
        AddinGlobals.StartUsing(Me)
    End Sub


End Class
End Namespace
