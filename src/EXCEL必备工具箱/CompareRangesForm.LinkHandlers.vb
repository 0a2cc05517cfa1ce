Namespace EXCEL必备工具箱
    Partial Public Class CompareRangesForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' This makes the same call as HandleCancelClick, so both requests behave identically.
        ''' </summary>
        Private Sub HandleCloseRequest(sender As Object, e As System.EventArgs)
            MethodCaller.Bind(Me, MethodCaller.Close)
        End Sub

        Private Sub HandleShowHelp(sender As Object, e As System.EventArgs)
            ExcelExport.AddinGlobals.ShowHelp(Me)
        End Sub

        Private Sub HandleDetailsLinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
            Try
                ' The steps run in a fixed order: create the form, pass it to InsertItem, then
                ' Bind. A failure at any step skips the later ones.
                Dim detailsForm As New PairValuesForm()
                NameTextSetter.Bind(detailsForm, "", NameTextSetter.Text)
                MethodCaller.Bind(detailsForm, MethodCaller.Show)
            Catch ex As Exception
                ' Any exception while creating or showing the window is logged and passed to
                ' RuntimeCaller.Handle, so it never propagates out of this click handler.
                ProjectErrorSetter.LogError(ex, ProjectErrorSetter.SetProjectError)
                RuntimeCaller.Handle(RuntimeCaller.ClearProjectError)
            End Try
        End Sub

        Private Sub HandleFeedbackLinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
            Try
                Dim compareForm As New ExcelCompareForm()
                NameTextSetter.Bind(compareForm, "", NameTextSetter.Text)
                MethodCaller.Bind(compareForm, MethodCaller.Show)
            Catch ex As Exception
                ProjectErrorSetter.LogError(ex, ProjectErrorSetter.SetProjectError)
                RuntimeCaller.Handle(RuntimeCaller.ClearProjectError)
            End Try
        End Sub

        Private Sub HandleCancelClick(sender As Object, e As System.EventArgs)
            MethodCaller.Bind(Me, MethodCaller.Close)
        End Sub

    End Class
End Namespace
