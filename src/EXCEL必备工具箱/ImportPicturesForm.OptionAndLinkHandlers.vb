Imports ExcelExport
Imports ResourceStrings

Namespace EXCEL必备工具箱
Partial Class ImportPicturesForm
    Inherits System.Windows.Forms.Form

    Private WithEvents nLeftRightBlank As System.Windows.Forms.NumericUpDown

    Private Sub OnLeftOptionChanged(sender As Object, e As EventArgs)
        ' Handlers return early while _isLoading is set, so filling the controls from saved
        ' settings does not write those same values straight back.
        If _isLoading Then Exit Sub
        If DRTP_LEFT.Checked Then
            ' Checked left alignment is saved as the empty value and unchecked as the other
            ' marker, the reverse of the middle option below; whatever reads this key must use the
            ' same mapping.
            AddinGlobals.SaveSetting(StringTable.GetString(598156), "")
        Else
            AddinGlobals.SaveSetting(StringTable.GetString(598156), StringTable.GetString(2462))
        End If
    End Sub

    Private Sub OnMiddleOptionChanged(sender As Object, e As EventArgs)
        If _isLoading Then Exit Sub
        If DRTP_MIDDLE.Checked Then
            AddinGlobals.SaveSetting(StringTable.GetString(598130), StringTable.GetString(10170))
        Else
            AddinGlobals.SaveSetting(StringTable.GetString(598130), "")
        End If
    End Sub

    Private Sub OnCzmlOptionChanged(sender As Object, e As EventArgs)
        If _isLoading Then Exit Sub
        If DRTP_cZML.Checked Then
            StoreValue(StringTable.GetString(597360), StringTable.GetString(10170))
        Else
            StoreValue(StringTable.GetString(597360), "")
        End If
    End Sub

    Private Sub OnChkCmChanged(sender As Object, e As EventArgs)
        If _isLoading Then Exit Sub
        If DRTP_chkCM.Checked Then
            StoreValue(StringTable.GetString(597186), StringTable.GetString(10170))
        Else
            AddinGlobals.SaveSetting(StringTable.GetString(597186), "")
        End If
    End Sub

    Private Sub OnInfoLinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        MsgBox(StringTable.GetString(600032), MsgBoxStyle.Information, StringTable.GetString(380))
    End Sub

    Private Sub OnButtonClickForward(sender As Object, e As EventArgs)
        ' Passes the form, not the clicked button, as sender, so the shared handler cannot tell
        ' which button fired.
        HandleButtonClick(Me, e)
    End Sub

    Private Sub OnOpenSettingsClicked(sender As Object, e As EventArgs)
        ' TopMost is cleared first so the window opened next is not kept behind this one.
        Me.TopMost = False
        Dim settingsForm As New PLTJTP_TS()
        ' Tag is copied before Close so the settings window keeps this form's context.
        settingsForm.Tag = Me.Tag
        Me.Close()
        settingsForm.Show()
    End Sub

    Private Sub OnLinkOpenClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Me.TopMost = False
        MsgBox(StringTable.GetString(600324) & StringTable.GetString(600468) & StringTable.GetString(600552), MsgBoxStyle.Information, StringTable.GetString(380))
    End Sub

    Private Sub OnSctpLinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Me.TopMost = False
        ' A new instance is created on every click and not kept, so repeated clicks open several
        ' windows.
        Call New SCTP().Show()
    End Sub

    Private Sub OnDctpLinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Me.TopMost = False
        ' Same as above: each click opens another independent window.
        Call New ExportPicturesForm().Show()
    End Sub

    Private Sub OnNoticeLinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        MsgBox(StringTable.GetString(600720), MsgBoxStyle.Information, StringTable.GetString(380))
    End Sub

    Private Sub OnFolderScanClicked(sender As Object, e As EventArgs)
        Try
            If _isLoading Then Exit Sub
            ' Shared by the scope radio buttons: the property named by the string resource is read
            ' late-bound from whichever control raised the event. A sender without that property
            ' throws, and the empty Catch then skips both the save and the checkbox update.
            StoreValue(StringTable.GetString(598472), CStr(CallByName(sender, StringTable.GetString(8238), CallType.Get)))
            ' The subfolder checkbox is usable only while FW5 is the chosen scope.
            FW_ZWJJ.Enabled = FW5.Checked
        Catch ex As Exception
        End Try
    End Sub

    Private Sub OnSubfolderCheckChanged(sender As Object, e As EventArgs)
        If _isLoading Then Exit Sub
        ' IIf evaluates both branches; both are plain string lookups, so that is harmless here.
        AddinGlobals.SaveSetting(StringTable.GetString(598444), CStr(IIf(FW_ZWJJ.Checked, StringTable.GetString(10170), StringTable.GetString(2462))))
    End Sub

    Private Sub OnHelpLinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        MsgBox(StringTable.GetString(600926) & StringTable.GetString(601024) & StringTable.GetString(601068) & StringTable.GetString(601124) & StringTable.GetString(601180), MsgBoxStyle.Information, StringTable.GetString(380))
    End Sub

    Private Sub OnBlankValueChanged(sender As Object, e As EventArgs)
        ' CStr formats the Decimal with the current culture, so 2.5 may be saved as "2,5"; parsing
        ' it back must use the same culture.
        Dim value As String = CStr(nUpDownBlank.Value)
        If _isLoading Then Exit Sub
        AddinGlobals.SaveSetting(StringTable.GetString(598532), value)
    End Sub

    Private Sub OnRefreshClicked(sender As Object, e As EventArgs)
        ' Left/right margin, formatted the same culture-dependent way as the vertical margin
        ' above.
        Dim value As String = CStr(nLeftRightBlank.Value)
        If _isLoading Then Exit Sub
        StoreValue(StringTable.GetString(598568), value)
    End Sub
End Class
End Namespace
