Namespace EXCEL必备工具箱
Partial Public Class SumCombinationForm
    Inherits System.Windows.Forms.Form

    Private _suppressUpdates As Boolean

    Private Sub process(sender As Object, e As EventArgs)
        Try
            Dim tQu As Boolean = RadioButton5.Checked
            ' While updates are suppressed, the warning and the forced switch are skipped, but the
            ' related inputs below are still enabled or disabled.
            If Not _suppressUpdates Then
                If tQu = False AndAlso RadioButton2.Checked Then
                    MsgBox(GetString(436934), MsgBoxStyle.Information, GetString(380))
                    RadioButton5.Checked = True
                    ' Keep tQu in step with the forced choice so the inputs below are disabled to
                    ' match it.
                    tQu = True
                End If
            End If
            LblKS.Enabled = Not tQu
            KSUnitLabel.Enabled = Not tQu
            tKS.Enabled = Not tQu
            WLHY5.Enabled = Not tQu
        Catch ex As Exception
            Call AppContext.ErrorReporter.ReportError()
        End Try
    End Sub

    Private Sub SelectFirstOption(sender As Object, e As EventArgs)
        RadioButton5.Checked = True
    End Sub

    Private Sub SelectFallbackOption(sender As Object, e As EventArgs)
        ' A checked RadioButton2 is left as it is; otherwise RadioButton6 becomes the selection.
        If RadioButton2.Checked Then Return
        RadioButton6.Checked = True
    End Sub

    Private Sub EnsureOptionSelected(sender As Object, e As EventArgs)
        If RadioButton1.Checked Then Return
        RadioButton6.Checked = True
    End Sub

    Private Sub HandleFormLoad(sender As Object, e As EventArgs)
        FormPropertySetter.Bind(Me, AppContext.AddinGlobals.GetFormFont(Me), FormPropertySetter.Font)
        ' Cleared only after the saved settings are bound, so the combination check applies from
        ' here on.
        _suppressUpdates = False
    End Sub

    Private Sub ApplyFormSettings(sender As Object, e As EventArgs)
        MethodCaller.Bind(Me, MethodCaller.Close)
    End Sub

    Private Sub MarkAsAccepted(sender As Object, e As EventArgs)
        _isDirty = True
    End Sub

    Private Sub ShowLinkMessage(sender As Object, e As LinkLabelLinkClickedEventArgs)
        MsgBox(GetString(437012), MsgBoxStyle.OkOnly)
    End Sub
End Class
End Namespace
