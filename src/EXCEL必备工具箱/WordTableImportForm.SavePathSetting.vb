Imports System.Text
Imports System.Windows.Forms

Namespace EXCEL必备工具箱
Partial Public Class WordTableImportForm
    Inherits System.Windows.Forms.Form

#Region "吸收主程序"

    Private Sub ShowMessageLoop(sender As Object, e As System.EventArgs)
        Dim settingValue As String = Nothing
        Try
            ' Once _isInitialized is set, the handler returns without reading or saving anything.
            If _isInitialized Then Return

            settingValue = TextFunctions.GetMessageText(TextFunctions.Invoke(GetTFN(Me), TextFunctions.Text), TextFunctions.Trimmed)

            ' The setting is written only when this check passes; otherwise the stored value stays
            ' unchanged.
            If EmptyTextTest.Invoke(settingValue, EmptyTextTest.IsNullOrEmpty) Then
                ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(67064), settingValue)
            End If

        Catch ex As Exception
            ProjectErrorSetter.LogError(ex, ProjectErrorSetter.SetProjectError)
            RuntimeCaller.Handle(RuntimeCaller.ClearProjectError)
        End Try
    End Sub


#End Region

End Class
End Namespace
