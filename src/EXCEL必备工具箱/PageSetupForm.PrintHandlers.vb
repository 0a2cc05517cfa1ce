' Event handlers for the page setup form. One fills the paper-size list from the default printer's
' settings, one closes the form, and two disable text boxes depending on which option is checked.
' The option handlers do nothing until the _initialized flag is True.
Namespace EXCEL必备工具箱
Partial Class PageSetupForm
    Inherits Form

    Private Sub OnPrintPageClick(sender As Object, e As EventArgs)
        Try
            Me.Icon = AppContext.ErrorReporter.GetFormIcon(Me)
            Option1.Checked = True
            Dim printDoc As New System.Drawing.Printing.PrintDocument
            ' Each paper size the default printer reports is added by name, then the box shows the
            ' printer's default paper.
            For Each paper As System.Drawing.Printing.PaperSize In printDoc.PrinterSettings.PaperSizes
                PaperSize.Items.Add(paper.PaperName)
            Next
            PaperSize.Text = printDoc.DefaultPageSettings.PaperSize.PaperName
            printDoc = Nothing
            _isLoaded = False
        Catch ex As Exception
            ' Any exception here goes to the shared error reporter instead of propagating.
            AppContext.ErrorReporter.ReportError()
        End Try
    End Sub

    Private Sub OnCloseClick(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub OnOptionCheckedChanged(sender As Object, e As EventArgs)
        If _initialized = True Then
            If Option1.Checked = True Then
                Text2.Enabled = False
                MH.Enabled = False
            End If
        End If
    End Sub

    Private Sub UpdateControlStates(sender As Object, e As EventArgs)
        If _initialized = True Then
            If Option2.Checked = True Then
                Text2.Enabled = False
                HeaderTextBox.Enabled = False
            End If
        End If
    End Sub
End Class
End Namespace
