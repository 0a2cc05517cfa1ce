Namespace EXCEL必备工具箱
    Partial Class SettingsDialog
        Inherits System.Windows.Forms.Form

        Private Sub ApplyButtonClick(sender As Object, e As EventArgs) Handles Button11.Click
            Try
                If FontCombo.SelectedIndex = 0 Then
                    Dim m As String = ShortcutCombo.Text
                    ' Confirmation is asked only when the first modifier is chosen and the key
                    ' text either equals this string or lacks it entirely; any answer but Yes
                    ' returns before anything is saved.
                    If m = ResourceStrings.StringTable.GetString(22274) OrElse Not m.Contains(ResourceStrings.StringTable.GetString(22274)) Then
                        If MsgBox(ResourceStrings.StringTable.GetString(628010) & m & ResourceStrings.StringTable.GetString(628042), MsgBoxStyle.YesNo Or MsgBoxStyle.Question) <> MsgBoxResult.Yes Then
                            Return
                        End If
                    End If
                End If
                ' Both settings are written before the success message. If the second write
                ' throws, the first stays saved and no message appears.
                ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(434798), FontCombo.Text)
                ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(434870), ShortcutCombo.Text)
                MsgBox(ResourceStrings.StringTable.GetString(628162), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
            Catch ex As Exception
                ' Failures from the prompt or either save all end here.
                ExcelExport.AddinGlobals.ReportError()
            End Try
        End Sub

        Private Sub OnNoOpClick(sender As Object, e As EventArgs) Handles Button5.Click
        End Sub

        Private Sub ConfirmClose(sender As Object, e As EventArgs) Handles chk_notClosing.CheckedChanged
            Try
                ' While _isClosing is set, the keep-open choice is neither applied nor saved.
                If Not _isClosing Then
                    ExcelExport.AddinGlobals.IsInitialized = chk_notClosing.Checked
                    ' A checked box stores the resource string and an unchecked one stores an
                    ' empty string. IIf evaluates both branches before choosing.
                    ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(577842), CStr(IIf(ExcelExport.AddinGlobals.IsInitialized, ResourceStrings.StringTable.GetString(10170), "")))
                End If
            Catch ex As Exception
            End Try
        End Sub

    End Class
End Namespace
