' Lets the user choose a folder, shows it in LabelStatus and stores it under a localized setting
' key; HandleActionClick reads that same key back into the label, so the two handlers share the
' saved folder through that setting.
Namespace EXCEL必备工具箱
    Partial Public Class ImageDownloadForm
        Inherits Form

        ''' <summary>
        ''' Cleared by HandleActionClick; no shown code sets it to True.
        ''' </summary>
        Private _isProcessing As Boolean

        Private Sub HandleActionClick(sender As Object, e As EventArgs)
            Me.Icon = ExcelExport.AddinGlobals.GetFormIcon(Me)
            ' Uses the same key that BrowseFolderAndSave writes, so a folder chosen earlier
            ' reappears here.
            Dim savedPath As String = ExcelExport.AddinGlobals.ReadSetting(DirectCast(GetLocalizedText(209148), String))
            ' An empty stored value leaves the label's existing text unchanged.
            If savedPath <> "" Then
                LabelStatus.Text = savedPath
            End If
            ExcelExport.AddinGlobals.LayoutFormControls(Me)
            _isProcessing = False
        End Sub

        Private Sub CloseFormClick(sender As Object, e As EventArgs)
            Me.Close()
        End Sub

        Private Sub CenterFormOnScreen(sender As Object, e As EventArgs)
            ExcelExport.AddinGlobals.CenterForm(Me)
        End Sub

        Private Sub BrowseFolderAndSave(sender As Object, e As EventArgs)
            Try
                Dim folderPath As String = ""
                Dim dialog As New FolderBrowserDialog
                dialog.Description = DirectCast(GetLocalizedText(41886), String)
                dialog.ShowNewFolderButton = True
                If dialog.ShowDialog() = DialogResult.OK Then
                    folderPath = dialog.SelectedPath
                End If
                ' Cancelling the dialog leaves folderPath empty, so neither the label nor the
                ' saved setting changes.
                If folderPath <> "" Then
                    LabelStatus.Text = folderPath
                    ExcelExport.AddinGlobals.SaveSetting(DirectCast(GetLocalizedText(209148), String), folderPath)
                End If
            Catch ex As Exception
                ' The error is reported only when the Err object holds a nonzero error number.
                If Err.Number <> 0 Then
                    AddinGlobals.ReportError()
                End If
            End Try
        End Sub
    End Class
End Namespace
