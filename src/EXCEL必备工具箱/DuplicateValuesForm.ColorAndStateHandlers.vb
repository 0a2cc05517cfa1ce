Namespace EXCEL必备工具箱
    Partial Public Class DuplicateValuesForm
        Inherits System.Windows.Forms.Form

        Private Sub OnPickColorClick(sender As Object, e As EventArgs)
            Try
                ' Only OK applies the choice; Cancel leaves the label and the stored setting
                ' unchanged.
                If GetColorDialog().ShowDialog() = DialogResult.OK Then
                    CfzHintLabel.BackColor = GetColorDialog().Color
                    ' The color is stored as its signed ARGB integer in decimal text, so opaque
                    ' red is saved as "-65536".
                    StoreSetting(GetResourceObject(529936), GetColorDialog().Color.ToArgb().ToString())
                End If
            Catch ex As Exception
                RefreshResources()
            End Try
        End Sub

        Private Sub OnExportColorClick(sender As Object, e As EventArgs)
            Try
                If GetActiveBook(Me).ShowDialog() = DialogResult.OK Then
                    GetWyzLabel(Me).BackColor = GetColorDialog().Color
                    StoreSetting(ResourceStrings.StringTable.GetString(529962), GetActiveBook(Me).Color.ToArgb().ToString())
                End If
            Catch ex As Exception
                ExcelExport.AddinGlobals.ReportError()
            End Try
        End Sub

        Private Sub OnRefreshControlsState(sender As Object, e As EventArgs)
            Try
                ' While _isDone is set, the handler returns before clearing the other option or
                ' saving anything.
                If _isDone Then
                    Return
                End If
                ' Clearing the other box keeps the two options mutually exclusive.
                If CfzBsCheckBox.Checked Then
                    ZY_CFZclear.Checked = False
                End If
                ' The setting key is a fixed prefix plus a property of the sender read by name, so
                ' each control saves under its own key.
                StoreSetting(CStr(GetResourceObject(529988) & CallByName(sender, ResourceStrings.StringTable.GetString(8238), CallType.Get)), CStr(IIf(CBool(CallByName(sender, ResourceStrings.StringTable.GetString(10196), CallType.Get)), "", GetResourceObject(2462))))
            Catch ex As Exception
                ExcelExport.AddinGlobals.ReportError()
            End Try
        End Sub

        Private Sub OnToggleControls(sender As Object, e As EventArgs)
            Try
                If _isDone Then
                    Return
                End If
                ' Mirrors the other handler, so checking either box unchecks its partner.
                If ZY_CFZclear.Checked Then
                    CfzBsCheckBox.Checked = False
                End If
                ExcelExport.AddinGlobals.SaveSetting(CStr(ResourceStrings.StringTable.GetString(529988) & CallByName(sender, ResourceStrings.StringTable.GetString(8238), CallType.Get)), CStr(IIf(CBool(CallByName(sender, CStr(GetResourceObject(10196)), CallType.Get)), GetResourceObject(10170), "")))
            Catch ex As Exception
                ExcelExport.AddinGlobals.ReportError()
            End Try
        End Sub

        Private Sub OnWarnNotInitialized(sender As Object, e As EventArgs)
            If _isDone Then
                Return
            End If
            ExcelExport.AddinGlobals.SaveSetting(CStr(GetResourceObject(529988) & CallByName(sender, CStr(GetResourceObject(8238)), CallType.Get)), CStr(CallByName(sender, CStr(GetResourceObject(10214)), CallType.Get)))
        End Sub

        Private Sub OnFormShown(sender As Object, e As EventArgs)
            MethodCaller.Bind(Me, MethodCaller.Close)
        End Sub

        Private Sub OnFormClosedCleanup(sender As Object, e As EventArgs)
            ExcelExport.AddinGlobals.CloseForm(Me)
        End Sub

    End Class
End Namespace
