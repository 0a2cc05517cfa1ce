Namespace EXCEL必备工具箱
Partial Public Class TextExtractForm
    Inherits Form

    Private Sub RunValidation(sender As Object, e As EventArgs)
        If _isInitialized = False Then
            HandleFailure()
            ' Only the first mode enables the group box; the check boxes and text field are
            ' enabled only when that mode is off.
            GetLbR1GroupBox1(Me).Enabled = LB_R1.Checked
            GetLbCheck1(Me).Enabled = Not LB_R1.Checked
            GetLbCheck2(Me).Enabled = Not LB_R1.Checked
            GetLbCheckHlfgf(Me).Enabled = Not LB_R1.Checked
            LB_checkHLFGF_text.Enabled = Not GetLbR1(Me).Checked
        End If
    End Sub

    Private Sub ShowStatus(sender As Object, e As EventArgs)
        If _isInitialized = False Then
            ' Ticking the option in code lets a caption click select it, then the preview is
            ' rebuilt.
            GetLbR1(Me).Checked = True
            HandleFailure()
        End If
    End Sub

    Private Sub ShowWarning(sender As Object, e As EventArgs)
        If _isInitialized = False Then
            GetLbR2(Me).Checked = True
            HandleFailure()
        End If
    End Sub

    Private Sub DisplayResult(sender As Object, e As EventArgs)
        If _isInitialized = False Then
            RadioButton3.Checked = True
            HandleFailure()
        End If
    End Sub

    Private Sub CheckState(sender As Object, e As EventArgs)
        If _isInitialized = False Then
            HandleFailure()
        End If
    End Sub

    Private Sub ShowAlert(sender As Object, e As EventArgs)
        If _isInitialized = False Then
            GetLbCheckSt(Me).Checked = True
            HandleFailure()
        End If
    End Sub

    Private Sub UpdateView(sender As Object, e As EventArgs)
        If _isInitialized = False Then
            HandleFailure()
        End If
    End Sub

    Private Sub RefreshList(sender As Object, e As EventArgs)
        If _isInitialized = False Then
            HandleFailure()
        End If
    End Sub

    Private Sub ProcessQueue(sender As Object, e As EventArgs)
        If _isInitialized = False Then
            HandleFailure()
        End If
    End Sub

    Private Sub ResetForm(sender As Object, e As EventArgs)
        If _isInitialized = False Then
            HandleFailure()
        End If
    End Sub

    Private Sub OpenDialog(sender As Object, e As EventArgs)
        AppContext.AddinGlobals.CloseForm(Me)
    End Sub

    Private Sub CloseForm(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub HandleFailure()
        Try
            If _isInitialized = False Then
                ' The label text has one looked-up string stripped out before parsing, so the
                ' preview shows the sample without it.
                Dim text As String = GetLbLblSl(Me).Text.Replace(CStr(GetLookupItem(444280)), "")
                LB_example.Text = ParseText(text)
            End If
        Catch ex As Exception
            ' Any failure while building the preview is passed to the reporter instead of escaping
            ' the event handler.
            AppContext.AddinGlobals.ReportError()
        End Try
    End Sub

End Class
End Namespace
