Namespace EXCEL必备工具箱
Partial Class CustomSortForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Binds the redo shortcut to this dialog.
    ''' </summary>
    Private Sub HandleToolbarClick(sender As Object, e As EventArgs)
        MethodCaller.Bind(Me, MethodCaller.Close)
    End Sub

    ''' <summary>
    ''' Layout rules live in the add-in's shared services.
    ''' </summary>
    Private Sub ApplyLayout(sender As Object, e As EventArgs)
        ExcelHost.AddinGlobals.InitializeForm(Me)
    End Sub

End Class
End Namespace
