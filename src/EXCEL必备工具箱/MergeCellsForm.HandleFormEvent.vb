' An event handler passes this form to the add-in's shared help display.
Namespace EXCEL必备工具箱
Partial Public Class MergeCellsForm
    Inherits Form

    Private Sub HandleFormEvent(sender As Object, e As EventArgs)
        AppContext.AddinGlobals.ShowHelp(Me)
    End Sub

End Class
End Namespace
