Namespace EXCEL必备工具箱
    Partial Public Class BatchCellToolsForm
        Inherits System.Windows.Forms.Form

        Private Sub OpenOptionsDialog(sender As Object, e As EventArgs)
            ' GetKeyState returns a negative value while the key is held; 17 is the Ctrl key code,
            ' so a Ctrl+click opens the alternate window instead.
            If ExcelExport.AddinGlobals.GetKeyState(17) < 0 Then
                Dim s As New HelpForm
                ' The title is read late-bound by property name, so this handler does not depend
                ' on the sender's type.
                s.Text = CStr(CallByName(sender, Global.ResourceStrings.StringTable.GetString(107170), CallType.Get))
                s.Show()
                Return
            End If
            Try
                Dim x As New AddTextToCellsForm
                x.Text = CStr(CallByName(sender, Global.ResourceStrings.StringTable.GetString(107170), CallType.Get))
                ' The choices are copied before Me.Close() runs, while this form's controls still
                ' hold them.
                GetZoomOptionOne(x).Checked = GetFormatOptionOne(Me).Checked
                GetZoomOptionTwo(x).Checked = SheetScopeOption.Checked
                x.ClearRadioButton.Checked = WorkbookScopeOption.Checked
                GetZoomClosingFlag(x).Checked = chk_PLnotClosing.Checked
                Me.Close()
                x.Instance(Me)
                Validation.ExcelHelper.RestoreFormState(x)
            Catch ex As Exception
                ExcelExport.AddinGlobals.ReportError()
            End Try
        End Sub

    End Class
End Namespace
