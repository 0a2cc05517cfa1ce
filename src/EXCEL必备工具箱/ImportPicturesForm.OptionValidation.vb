Imports ExcelExport

Namespace EXCEL必备工具箱
    Partial Public Class ImportPicturesForm
        Inherits Form

        Public WithEvents DRTP_GD As TextBox
        Public WithEvents DRTP_TPWZ As ComboBox
        Public WithEvents DRTP_XSKZM As CheckBox
        Public WithEvents DRTP_KD As TextBox

        Private Sub ConfirmAndReset(ByVal sender As Object, ByVal e As EventArgs)
            ' TopMost is cleared so the message box is not hidden behind this window.
            Me.TopMost = False
            If _isInitializing Then
                If MsgBox(ResourceStrings.StringTable.GetString(599612), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, GetResourceText(380)) <> MsgBoxResult.Yes Then
                    Exit Sub
                End If
                ' _isBusy is set only after a Yes; a No leaves the form open.
                _isBusy = True
            End If
            Me.Close()
        End Sub

        ''' <summary>
        ''' Returns the text before the last separator from resource 16858. If no separator is
        ''' found, or it is the first character, the whole input is returned. With the separator at
        ''' position 5 of a 9-character name, the first 4 characters come back.
        ''' </summary>
        Public Function GetLastPathSegment(ByRef sFileName As String) As Object
            Dim nLenLast As Integer
            Dim strPre As String
            strPre = ""
            For nLenLast = Len(sFileName) To 1 Step -1
                If Mid(sFileName, nLenLast, 1) = ResourceStrings.StringTable.GetString(16858) Then
                    strPre = Strings.Left(sFileName, nLenLast - 1)
                    Exit For
                End If
            Next
            If strPre = "" Then
                strPre = sFileName
            End If
            Return strPre
        End Function

        Private Sub OnHelpLinkClicked2(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
            Me.TopMost = False
            MsgBox(ResourceStrings.StringTable.GetString(599638) & ResourceStrings.StringTable.GetString(599714), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
        End Sub

        Private Sub PopulateTemplates(ByVal sender As Object, ByVal e As EventArgs)
            ' SelectedIndex 0 needs at least one item in the list, or setting it throws.
            If GetMhppCheck(Me).Checked Then
                DRTP_TPWZ.SelectedIndex = 0
            End If
        End Sub

        Private Sub OnPlaceholderClick(ByVal sender As Object, ByVal e As EventArgs)
        End Sub

        Private Sub ValidateTemplate(ByVal sender As Object, ByVal e As EventArgs)
            ' Handlers stop here while _isLoading is set, so restoring controls from stored
            ' settings does not write those settings back.
            If _isLoading Then Exit Sub
            ' When both options are checked, only the template from resource 597634 is allowed;
            ' any other choice is reset with a message.
            If GetMhppCheck(Me).Checked And GetOption5(Me).Checked Then
                If DRTP_TPWZ.Text <> CStr(GetResourceText(597634)) Then
                    MsgBox(GetResourceText(599958), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    GetTpwz(Me).Text = CStr(GetResourceText(597634))
                End If
            End If
            ' The template is saved even when no correction was needed.
            AddinGlobals.SaveSetting(CStr(GetResourceText(597710)), DRTP_TPWZ.Text)
        End Sub

        Private Sub OnAboutLinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
            MsgBox(ResourceStrings.StringTable.GetString(595260), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
        End Sub

        Private Sub OnClearClicked(ByVal sender As Object, ByVal e As EventArgs)
            Me.TopMost = False
            ProcessItem(Me)
        End Sub

        Private Sub ValidateShowHeader(ByVal sender As Object, ByVal e As EventArgs)
            If _isLoading Then Exit Sub
            If DRTP_XSKZM.Checked Then
                AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(596772), CStr(GetResourceText(10170)))
            Else
                StoreValue(GetResourceText(596772), "")
            End If
        End Sub

        Private Sub ValidateMergeHeader(ByVal sender As Object, ByVal e As EventArgs)
            If _isLoading Then Exit Sub
            If DRTP_MHPP.Checked Then
                AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(596696), CStr(GetResourceText(10170)))
            Else
                AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(596696), "")
            End If
        End Sub

        Private Sub UpdateControlStates(ByVal sender As Object, ByVal e As EventArgs)
            Dim isChecked As Boolean
            If _isLoading Then Exit Sub
            ' Option4 enables the header checkbox and disables the merge checkbox and the folder
            ' group, so the two sets are never active together.
            isChecked = GetOption4(Me).Checked
            DRTP_XSKZM.Enabled = isChecked
            GetMhppCheck(Me).Enabled = Not isChecked
            grpTPWJJ.Enabled = Not isChecked
            AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(598490), CStr(IIf(isChecked, GetResourceText(10170), "")))
        End Sub

        Private Sub ValidateFirstOption(ByVal sender As Object, ByVal e As EventArgs)
            If _isLoading Then Exit Sub
            If DRTP_Option1.Checked Then
                AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(124930), ResourceStrings.StringTable.GetString(10170))
            Else
                AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(124930), "")
            End If
        End Sub

        Private Sub ValidateWidthOption(ByVal sender As Object, ByVal e As EventArgs)
            If _isLoading Then Exit Sub
            ' This flag is inverted: checked stores an empty string, and unchecked stores resource
            ' text 2462. The same holds for the range, source, selected-sheet and SSXS options.
            If GetOption2Radio(Me).Checked Then
                AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(124874), "")
            Else
                AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(124874), CStr(GetResourceText(2462)))
            End If
        End Sub

        Private Sub ValidateRangeOption(ByVal sender As Object, ByVal e As EventArgs)
            If _isLoading Then Exit Sub
            If DRTP_OptionDX.Checked Then
                StoreValue(ResourceStrings.StringTable.GetString(595390), "")
            Else
                AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(595390), ResourceStrings.StringTable.GetString(2462))
            End If
        End Sub

        ''' <summary>
        ''' Enabling the height and width boxes happens before the load check, so their state
        ''' follows the option even while settings are being applied.
        ''' </summary>
        Private Sub UpdateWidthState(ByVal sender As Object, ByVal e As EventArgs)
            If GetOption3Radio(Me).Checked Then
                DRTP_GD.Enabled = True
                DRTP_KD.Enabled = True
            Else
                GetGdTextBox(Me).Enabled = False
                DRTP_KD.Enabled = False
            End If
            If _isLoading Then Exit Sub
            If DRTP_Option3.Checked Then
                AddinGlobals.SaveSetting(CStr(GetResourceText(595954)), CStr(GetResourceText(10170)))
            Else
                AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(595954), "")
            End If
        End Sub

        Private Sub ValidateYsField(ByVal sender As Object, ByVal e As EventArgs)
            If _isLoading Then Exit Sub
            If DRTP_YS.Checked Then
                StoreValue(ResourceStrings.StringTable.GetString(207946), ResourceStrings.StringTable.GetString(10170))
            Else
                StoreValue(GetResourceText(207946), "")
            End If
        End Sub

        ''' <summary>
        ''' A negative height is replaced by resource text 30144 in the stored setting only; the
        ''' text box keeps what was typed. Non-numeric text gives Val 0, so it is stored unchanged.
        ''' </summary>
        Private Sub ValidateNumericInput(ByVal sender As Object, ByVal e As EventArgs)
            Dim value As String
            value = Trim(GetGdTextBox(Me).Text)
            If Val(value) < 0 Then
                value = CStr(GetResourceText(30144))
            End If
            If Not _isLoading Then
                AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(595936), value)
            End If
        End Sub

        Private Sub ValidateKdInput(ByVal sender As Object, ByVal e As EventArgs)
            Dim value As String
            value = Trim(DRTP_KD.Text)
            ' Same rule as the height box: a negative width stores resource text 30144 and leaves
            ' the box as typed.
            If Val(value) < 0 Then
                value = ResourceStrings.StringTable.GetString(30144)
            End If
            ' The load check comes after the clamp, so the clamp still runs during loading but
            ' nothing is saved.
            If _isLoading Then Exit Sub
            StoreValue(ResourceStrings.StringTable.GetString(595918), value)
        End Sub

        Private Sub ValidateSourceCheck(ByVal sender As Object, ByVal e As EventArgs)
            If _isLoading Then Exit Sub
            If GetDrtpSdzhb(Me).Checked Then
                AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(595844), "")
            Else
                StoreValue(GetResourceText(595844), ResourceStrings.StringTable.GetString(2462))
            End If
        End Sub

        Private Sub ValidateSelectedSheet(ByVal sender As Object, ByVal e As EventArgs)
            If _isLoading Then Exit Sub
            If GetDxNumberCheck(Me).Checked Then
                StoreValue(ResourceStrings.StringTable.GetString(595664), "")
            Else
                StoreValue(GetResourceText(595664), ResourceStrings.StringTable.GetString(2462))
            End If
        End Sub

        Private Sub ValidateSsxsCheck(ByVal sender As Object, ByVal e As EventArgs)
            ' _hasLoaded tracks the checkbox before the load check, so it stays current during
            ' loading too.
            _hasLoaded = GetSsxs(Me).Checked
            If _isLoading Then Exit Sub
            If DRTP_SSXS.Checked Then
                StoreValue(ResourceStrings.StringTable.GetString(596646), "")
            Else
                StoreValue(GetResourceText(596646), ResourceStrings.StringTable.GetString(2462))
            End If
        End Sub

    End Class
End Namespace
