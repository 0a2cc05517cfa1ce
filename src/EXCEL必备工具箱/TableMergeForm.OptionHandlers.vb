Option Strict Off

Namespace EXCEL必备工具箱
Partial Public Class TableMergeForm
    Inherits System.Windows.Forms.Form

    Private Sub ShowInfoMessage(ByVal sender As Object, ByVal e As System.EventArgs)
        MessageBoxShower.Show(LoadText(246504), MsgBoxStyle.Information, LoadText(11460), MessageBoxShower.ShowMessageBox)
    End Sub

    Private Sub ApplyOptionStates(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not _isAdvancedMode Then
            If ControlStateReader.IsChecked(Option3, ControlStateReader.Checked) Then
                NameTextSetter.Bind(GetCaptionLabel(Me), CStr(LoadText(243970)), NameTextSetter.Text)
                NameTextSetter.Bind(Label5, CStr(LoadText(17328)), NameTextSetter.Text)
                BooleanSetter.Bind(Check4, True, BooleanSetter.Visible)
                NameTextSetter.Bind(GetHintLabel(Me), ResourceStrings.StringTable.GetString(244122), NameTextSetter.Text)
            End If
            ' This test is independent of the Option3 test above, so both groups of updates can
            ' run in the same call.
            If ControlStateReader.IsChecked(GetModeOption(Me), ControlStateReader.Checked) Then
                NameTextSetter.Bind(Label10, ResourceStrings.StringTable.GetString(246874), NameTextSetter.Text)
                NameTextSetter.Bind(GetNoteLabel(Me), ResourceStrings.StringTable.GetString(10820), NameTextSetter.Text)
                BooleanSetter.Bind(GetResetCheck(Me), False, BooleanSetter.Visible)
                NameTextSetter.Bind(Check5, ResourceStrings.StringTable.GetString(246888), NameTextSetter.Text)
            End If
        End If
    End Sub

    Private Sub LaunchAuxiliaryForm(ByVal sender As Object, ByVal e As System.EventArgs)
        ExcelExport.AddinGlobals.ShowHelp(Me)
    End Sub

    Private Sub OnFirstLinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        MessageBoxShower.Show(ResourceStrings.StringTable.GetString(246366), MsgBoxStyle.Information, LoadText(380), MessageBoxShower.ShowMessageBox)
    End Sub

    Private Sub OnSecondLinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        MessageBoxShower.Show(LoadText(12600), MsgBoxStyle.OkOnly, Nothing, MessageBoxShower.ShowMessageBox)
    End Sub

    Private Sub UpdateGroupStates(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not _isAdvancedMode Then
            If ControlStateReader.IsChecked(GetGroupSourceCheck(Me), ControlStateReader.Checked) Then
                BooleanSetter.Bind(GetSecondGroupOption(Me), False, BooleanSetter.Enabled)
                BooleanSetter.Bind(GetFirstGroupOption(Me), False, BooleanSetter.Enabled)
            Else
                BooleanSetter.Bind(GroupBox6, True, BooleanSetter.Enabled)
                BooleanSetter.Bind(CgWjjsmLink, True, BooleanSetter.Enabled)
            End If
        End If
    End Sub

    Private Sub RefreshCheckStates(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not _isAdvancedMode Then
            If ControlStateReader.IsChecked(GetRefreshSourceCheck(Me), ControlStateReader.Checked) Then
                BooleanSetter.Bind(GetRefreshTargetCheck(Me), True, BooleanSetter.Enabled)
            Else
                BooleanSetter.Bind(CgCzmlCheck, False, BooleanSetter.Enabled)
            End If
        End If
    End Sub

    Private Sub OnThirdLinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        MessageBoxShower.Show(ResourceStrings.StringTable.GetString(246938), MsgBoxStyle.Information, LoadText(380), MessageBoxShower.ShowMessageBox)
    End Sub

    Private Sub ClearExtraOptions(ByVal sender As Object, ByVal e As System.EventArgs)
        BooleanSetter.Bind(ExtraOptionsCheck, False, BooleanSetter.Checked)
    End Sub

    Private Sub ResetSkipEmptyCheck(ByVal sender As Object, ByVal e As System.EventArgs)
        BooleanSetter.Bind(Check3, False, BooleanSetter.Checked)
    End Sub

#Region " 自定列 "
    ''' <summary>
    ''' Returns the whole-column address covering columns L1 to L2, or "" if Excel rejects the call.
    ''' Neither argument and not the sheet is reassigned, despite ByRef.
    ''' </summary>
    Public Function ReadColumnRange(ByRef L1 As Integer, ByRef L2 As Integer, ByRef SheetX As Microsoft.Office.Interop.Excel.Worksheet) As String
        '传递工作表列号
        ReadColumnRange = ""
        Try
            ' Row 1 is used only to pick the columns. Relative A1 style gives, for example, L1=2
            ' and L2=4 as "B:D". The order does not matter, so L1=4 and L2=2 also give "B:D", and
            ' L1=L2=3 gives "C:C".
            ReadColumnRange = SheetX.Range(SheetX.Cells(1, L1), SheetX.Cells(1, L2)).EntireColumn.Address(False, False, Microsoft.Office.Interop.Excel.XlReferenceStyle.xlA1)
        Catch ex As Exception
            ' A column number outside the sheet, or a missing sheet, ends here. The error is shown
            ' and the empty string set above is returned.
            AddinGlobals.ReportError()
        End Try
    End Function
#End Region

    Private Sub ShowMenuList(ByVal sender As Object, ByVal e As System.EventArgs)
        MethodCaller.Bind(Me, MethodCaller.Close)
    End Sub

    Private Sub ApplyRangeOptions(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not _isAdvancedMode Then
            If ControlStateReader.IsChecked(GetRangeSourceCheck(Me), ControlStateReader.Checked) Then
                BooleanSetter.Bind(KZ_Option2, True, BooleanSetter.Enabled)
                BooleanSetter.Bind(KzCzmlCheck, True, BooleanSetter.Enabled)
            Else
                BooleanSetter.Bind(KzCzmlCheck, False, BooleanSetter.Enabled)
            End If
        End If
    End Sub

    Private Sub ShowRangeWarning(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not _isAdvancedMode Then
            ' Stores the text of KzNumberOne, converted through TextConverter, under the key read
            ' from string 245114. Nothing is saved in advanced mode.
            Call ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(245114), TextConverter.ToText(PropertyReader.GetValue(KzNumberOne, PropertyReader.Text), TextConverter.AsText))
        End If
    End Sub

    Private Sub OnFourthLinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        MessageBoxShower.Show(ResourceStrings.StringTable.GetString(247128), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380), MessageBoxShower.ShowMessageBox)
    End Sub

    Private Sub ResetFormLayout(ByVal sender As Object, ByVal e As System.EventArgs)
        AddinGlobals.ShowHelp(Me)
    End Sub
End Class
End Namespace
