Namespace EXCEL必备工具箱
    Partial Public Class CompareRangesForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' This makes the same call as HandleCancelClick, so both requests behave identically.
        ''' </summary>
        Private Sub HandleCloseRequest(sender As Object, e As System.EventArgs)
            FormHelper.Bind(Me, FormHelper.RedoShortcut)
        End Sub

        Private Sub HandleShowHelp(sender As Object, e As System.EventArgs)
            ExcelExport.AddinGlobals.ShowHelp(Me)
        End Sub

        Private Sub HandleDetailsLinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
            Try
                ' The steps run in a fixed order: create the form, pass it to InsertItem, then
                ' Bind. A failure at any step skips the later ones.
                Dim detailsForm As New PairValuesForm()
                NameTextSetter.InsertItem(detailsForm, "", NameTextSetter.Text)
                FormHelper.Bind(detailsForm, FormHelper.RefreshShortcut)
            Catch ex As Exception
                ' Any exception while creating or showing the window is logged and passed to
                ' SharedHolder096.Handle, so it never propagates out of this click handler.
                ErrorLogger.LogError(ex, ErrorLogger.MarginSetting)
                SharedHolder096.Handle(SharedHolder096.Instance01)
            End Try
        End Sub

        Private Sub HandleFeedbackLinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
            Try
                Dim compareForm As New ExcelCompareForm()
                NameTextSetter.InsertItem(compareForm, "", NameTextSetter.Text)
                FormHelper.Bind(compareForm, FormHelper.RefreshShortcut)
            Catch ex As Exception
                ErrorLogger.LogError(ex, ErrorLogger.MarginSetting)
                SharedHolder096.Handle(SharedHolder096.Instance01)
            End Try
        End Sub

        Private Sub HandleCancelClick(sender As Object, e As System.EventArgs)
            FormHelper.Bind(Me, FormHelper.RedoShortcut)
        End Sub

    End Class
End Namespace
