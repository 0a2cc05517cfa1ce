Imports ExcelExport

Namespace EXCEL必备工具箱
Partial Public Class RoundingForm
    Inherits Form

    Private Sub MarkClosing(sender As Object, e As FormClosingEventArgs)
        _isBusy = True
    End Sub

    Private Sub HandleFormLoad(sender As Object, e As EventArgs)
        If _isInitialized Then Exit Sub
        ' Saved under the key InitializeOptions reads back, so the dialog reopens on this tab.
        WriteRangeText(ResourceStrings.StringTable.GetString(127214), CStr(TabControl1.SelectedIndex))
    End Sub


    Private Sub DrawTabItem(sender As Object, e As DrawItemEventArgs)
        AddinGlobals.DrawTabHeader(Me, TabControl1, e)
    End Sub


    Private Sub InitializeOptions(sender As Object, e As EventArgs)
        Me.Icon = AddinGlobals.GetFormIcon(Me)
        ' Val gives 0 for empty or non-numeric text, so a missing entry opens the first tab.
        TabControl1.SelectedIndex = CInt(Val(CStr(ReadRangeText(ResourceStrings.StringTable.GetString(127214)))))
        Dim setting As String = AddinGlobals.ReadSetting(CStr(LookupText(127240)))
        If setting <> "" Then
            ConfirmCheckBox.Enabled = False
        Else
            ConfirmCheckBox.Enabled = True
        End If
        setting = AddinGlobals.ReadSetting(CStr(LookupText(127260)))
        ' Val keeps only the leading number, e.g. "12abc" gives 12. A value outside the control's
        ' Minimum to Maximum throws.
        If setting <> "" Then DirectCast(GetSpareControl1(Me), NumericUpDown).Value = CDec(Val(setting))
        setting = AddinGlobals.ReadSetting(CStr(LookupText(127280)))
        If setting <> "" Then DirectCast(GetSpareControl2(Me), NumericUpDown).Value = CDec(Val(setting))
        ' This value is read with ReadRangeText, not ReadSetting.
        setting = CStr(ReadRangeText(LookupText(127300)))
        If setting <> "" Then N3.Value = CDec(Val(setting))
        参数()
        AddinGlobals.LayoutFormControls(Me)
        _isInitialized = False
    End Sub

    Private Sub HandleHelpClick(sender As Object, e As EventArgs)
        Me.Dispose()
    End Sub
End Class

End Namespace
