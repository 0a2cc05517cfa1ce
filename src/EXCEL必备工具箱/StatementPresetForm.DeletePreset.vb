Namespace EXCEL必备工具箱
Partial Public Class StatementPresetForm
    Inherits System.Windows.Forms.Form

    '删除组合
    Private Sub OnItemButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        ' A failure at any step goes to ReportError, and steps already done stay done.
        Try
            Dim data As String = ComYH.Text
            ' Guards run in order, and only the first true one acts; a name not among the saved
            ' keys returns without any message.
            Select Case True
                Case data = ""
                    MsgBox("请选择需要删除的组合", MsgBoxStyle.Information, "温馨提示")
                    Return
                Case _dataStore.SettingValues.Keys.Count = 0
                    MsgBox(ResourceStrings.StringTable.GetString(118090), MsgBoxStyle.Information, "温馨提示")
                    Return
                Case Not _dataStore.SettingValues.Keys.Contains(data)
                    Return
            End Select

            If MsgBox($"此操作是按当前方案删除电子档组合，删除后此方案不可逆，是否继续？
点击否请先将““{data}””至下面窗体中””", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "温馨提示") = MsgBoxResult.Yes Then

                _dataStore.SettingValues.Remove(data)
                ' Each pick list is checked before removal, so a name missing from one list is
                ' skipped there.
                If _dataStore.ComYH.Items.Contains(data) Then
                    _dataStore.ComYH.Items.Remove(data)
                End If
                If ComYH.Items.Contains(data) Then
                    ComYH.Items.Remove(data)
                End If

                If _dataStore.SettingValues.Keys.Count > 0 Then
                    SaveAllEntries()
                    MsgBox(ResourceStrings.StringTable.GetString(118176) & data & ResourceStrings.StringTable.GetString(118186), MsgBoxStyle.Information, "温馨提示")
                Else
                    ' With no entries left, storage is reset by writing an empty value instead of
                    ' saving, and both forms close.
                    WriteEntryFile(ResourceStrings.StringTable.GetString(117580), "")
                    _hasChanges = True
                    _dataStore.Close()
                    Me.Close()
                    MsgBox("删除组合已取消执行", MsgBoxStyle.Information, "温馨提示")
                End If
            End If
        Catch ex As Exception
            ReportError()
        End Try
    End Sub

End Class
End Namespace
