Namespace EXCEL必备工具箱
Partial Public Class DuplicateValuesForm
    Inherits System.Windows.Forms.Form

    Private Sub OnFormActionClick(a As Object, b As EventArgs)
        Me.Dispose()
    End Sub

    Private Sub OnCloseRequested(sender As System.Object, e As System.EventArgs)
        Call AppContext.ErrorReporter.ShowHelp(Me)
    End Sub

    ''' <summary>
    ''' Shared change handler; each dependent option stays enabled only while its controlling
    ''' checkbox is checked.
    ''' </summary>
    Private Sub ApplyCheckStates(sender As System.Object, e As System.EventArgs)
        Try
            If CallByName(sender, StringResources.StringResources.GetString(43576), CallType.Get) = GetResourceObject(132350) Then
                GetSettingCheck3(Me).Enabled = Check1.Checked
            End If
            If CallByName(sender, StringResources.StringResources.GetString(43576), CallType.Get) = GetResourceObject(243550) Then
                GetSettingCheckBox1(Me).Enabled = Check2.Checked
            End If
            ' While _isDone is set, changes are not saved, so state changes made as the dialog
            ' finishes never overwrite stored settings.
            If Not _isDone Then
                ' Key is a fixed prefix plus a property of the sender.
                StoreSetting(CStr(StringResources.StringResources.GetString(529988) & CallByName(sender, StringResources.StringResources.GetString(8238), CallType.Get)), CStr(Replace(CStr(CallByName(sender, CStr(GetResourceObject(10196)), CallType.Get)), GetResourceObject(10170), "")))
            End If
        Catch ex As Exception
        End Try
    End Sub
End Class
End Namespace
