Namespace EXCEL必备工具箱
Partial Public Class DuplicateValuesForm
    Inherits System.Windows.Forms.Form

    Private Sub HandleEnterKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        Try
            If e.KeyCode = Keys.Enter Then
                ' Only tab 0 runs ExportButtonClick; any other tab runs 按钮点击事件返回去重值_Click.
                If GetMainTabControl(Me).SelectedIndex <> 0 Then
                    按钮点击事件返回去重值_Click(Me, Nothing)
                Else
                    ExportButtonClick(Me, Nothing)
                End If
            End If
        Catch ex As Exception
            ' Errors from either action are reported here, not rethrown.
            AppContext.AddinGlobals.ReportError()
        End Try

    End Sub

End Class
End Namespace
