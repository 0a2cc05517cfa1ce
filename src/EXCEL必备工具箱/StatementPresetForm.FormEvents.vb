Namespace EXCEL必备工具箱
    Partial Public Class StatementPresetForm
        Inherits Form

        Private _dataStore As ZhwyDialog
        Private _isInitializing As Boolean

        Private Sub OnFormLoad(sender As Object, e As EventArgs) Handles SRcom.TextChanged, nBT.ValueChanged
            ' Skips while controls are being set up, so the hint is never built from half-filled
            ' values.
            If _isInitializing Then Exit Sub

            If SRcom.Text <> "" Then
                ' Column and start number are joined with no separator, so column "C" with 5 puts
                ' "C5" between the two resource strings.
                SRts.Text = ResourceStrings.StringTable.GetString(116964) & SRcom.Text & StartNumber.Value & ResourceStrings.StringTable.GetString(116982)
            End If
        End Sub

        Private Sub OnApplyClick(sender As Object, e As EventArgs) Handles ZCcom.TextChanged, nBT.ValueChanged
            If _isInitializing Then Exit Sub

            If ZCcom.Text <> "" Then
                ZCts.Text = ResourceStrings.StringTable.GetString(116964) & ZCcom.Text & StartNumber.Value & ResourceStrings.StringTable.GetString(116982)
            End If
        End Sub

        Private Sub LoadItemLists(sender As Object, e As EventArgs) Handles Me.Load
            Try
                ' The helper returns the column letters as one comma-separated string, and the
                ' same array fills all five lists.
                Dim columns() As String = Validation.ExcelHelper.GetLastColumnLetter(True).Split(","c)

                RQcom.Items.AddRange(columns)
                ZYcom.Items.AddRange(columns)
                SZcom.Items.AddRange(columns)
                SRcom.Items.AddRange(columns)
                ZCcom.Items.AddRange(columns)
                Cursor.Current = Cursors.Default
            Catch ex As Exception
                AppContext.ErrorReporter.ReportError()
            End Try
        End Sub

        Private Sub SaveSettingsOnClose(sender As Object, e As ComponentModel.CancelEventArgs) Handles Me.Closing
            Try
                ' Each edit is stored as it is made, so closing brings back the import window,
                ' which hid itself when it opened this editor. Any exception here (the import
                ' window already closed by an import or clear) is ignored, so the form still closes.
                _dataStore.Show()
            Catch ex As Exception
            End Try
        End Sub

        Private Sub UpdatePanelVisibility(sender As Object, e As EventArgs) Handles JEtype.SelectedIndexChanged
            Try
                If _isInitializing Then Exit Sub

                If ModeCombo.SelectedIndex = 0 Then
                    InputPanel.Visible = False
                    ZCpanel.Visible = True
                    SRlabel1.Text = ResourceStrings.StringTable.GetString(116448)
                End If

                ' These checks run in order, so when more than one matches, the last one sets the
                ' panels and label.
                If JEtype.SelectedIndex = 1 Then
                    SZpanel.Visible = False
                    ZCpanel.Visible = False
                    SRlabel1.Text = ResourceStrings.StringTable.GetString(116996)
                End If

                If ModeCombo.SelectedIndex = 2 Then
                    SZpanel.Visible = True
                    ZCpanel.Visible = False
                    SRlabel1.Text = ResourceStrings.StringTable.GetString(116996)
                End If
            Catch ex As Exception
                AppContext.ErrorReporter.ReportError()
            End Try
        End Sub
    End Class
End Namespace
