Imports ExcelExport

Namespace EXCEL必备工具箱
Partial Public Class DuplicateValuesForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Restores the saved dialog state. The first failing step aborts the rest, so later controls
    ''' keep their designer values.
    ''' </summary>
    Private Sub OnFormLoad(sender As Object, e As EventArgs)
        Try
            Me.Location = AddinGlobals.GetFormLocation(Me)
            Me.TopMost = True
            ' Val gives 0 for an empty or non-numeric value, so an unsaved tab selects the first
            ' tab. An out-of-range index throws and goes to the handler.
            TabControl1.SelectedIndex = CInt(Val(CStr(LookupValue(StringResources.StringResources.GetString(529628)))))

            Dim lcolor As Integer = 0
            Dim strTemp As String
            Dim tmpColor As Color

            ' Colours are stored as signed ARGB integers, e.g. Yellow is -256 (&HFFFFFF00). A
            ' stored 0 counts as unset and can never be restored. A value outside Int32 makes CInt
            ' throw.
            lcolor = CInt(Val(AddinGlobals.ReadSetting(CStr(GetResourceObject(529664)))))
            If lcolor = 0 Then
                tmpColor = Color.Yellow
                lcolor = tmpColor.ToArgb()
            End If
            GetStatusLabel(Me).BackColor = Color.FromArgb(lcolor)

            ' When IsHLJY is True, the option buttons and check boxes keep their designer state.
            If IsHLJY = False Then
                Option1.Checked = CBool(IIf(CStr(LookupValue(StringResources.StringResources.GetString(529684))) = StringResources.StringResources.GetString(10170), True, False))
                Option2.Checked = CBool(IIf(AddinGlobals.ReadSetting(StringResources.StringResources.GetString(529710)) = StringResources.StringResources.GetString(10170), True, False))
                Option3.Checked = CBool(IIf(AddinGlobals.ReadSetting(CStr(GetResourceObject(529736))) = StringResources.StringResources.GetString(10170), True, False))
                Check1.Checked = CBool(IIf(AddinGlobals.ReadSetting(CStr(GetResourceObject(529762))) = CStr(GetResourceObject(10170)), True, False))
                Check2.Checked = CBool(IIf(AddinGlobals.ReadSetting(StringResources.StringResources.GetString(529786)) = StringResources.StringResources.GetString(10170), True, False))
                Check3.Checked = CBool(IIf(AddinGlobals.ReadSetting(StringResources.StringResources.GetString(529810)) = CStr(GetResourceObject(10170)), True, False))
                Check4.Checked = CBool(IIf(AddinGlobals.ReadSetting(StringResources.StringResources.GetString(529834)) = CStr(GetResourceObject(10170)), True, False))
                Check5.Checked = CBool(IIf(AddinGlobals.ReadSetting(StringResources.StringResources.GetString(529858)) = StringResources.StringResources.GetString(10170), True, False))
                Check6.Checked = CBool(IIf(AddinGlobals.ReadSetting(StringResources.StringResources.GetString(529882)) = CStr(GetResourceObject(10170)), True, False))
                CheckBox1.Checked = CBool(IIf(AddinGlobals.ReadSetting(CStr(GetResourceObject(529906))) = StringResources.StringResources.GetString(10170), True, False))
                ' At least one option button must end up checked, so Option1 is the fallback.
                If Not (Option1.Checked OrElse Option2.Checked OrElse Option3.Checked) Then
                    Option1.Checked = True
                End If
            End If

            lcolor = CInt(Val(AddinGlobals.ReadSetting(StringResources.StringResources.GetString(529936))))
            If lcolor = 0 Then
                tmpColor = Color.Red
                lcolor = tmpColor.ToArgb()
            End If
            GetCfzLabel(Me).BackColor = Color.FromArgb(lcolor)

            lcolor = CInt(Val(CStr(LookupValue(GetResourceObject(529962)))))
            If lcolor = 0 Then
                tmpColor = Color.Blue
                lcolor = tmpColor.ToArgb()
            End If
            WyzHintLabel.BackColor = Color.FromArgb(lcolor)

            ' A stored text is applied even if it is not in the list. With nothing stored, index 0
            ' is used, which throws on an empty list.
            strTemp = CStr(LookupValue(CStr(GetResourceObject(529988)) & GetNrdComboBox(Me).Name))
            If strTemp <> "" Then
                GetNrdComboBox(Me).Text = strTemp
            Else
                GetNrdComboBox(Me).SelectedIndex = 0
            End If

            strTemp = AddinGlobals.ReadSetting(CStr(GetResourceObject(529988)) & ZY_comRowCol.Name)
            If strTemp <> "" Then
                ZY_comRowCol.Text = strTemp
            Else
                ZY_comRowCol.SelectedIndex = 0
            End If

            ' Only emptiness matters, not the stored content. For CfzBsCheckBox, NrdCheck and
            ' WyzCheckBox, any stored value means unchecked, so they default to checked. The other
            ' boxes below default to unchecked.
            strTemp = AddinGlobals.ReadSetting(StringResources.StringResources.GetString(529988) & CfzBsCheckBox.Name)
            If strTemp <> "" Then
                CfzBsCheckBox.Checked = False
            Else
                CfzBsCheckBox.Checked = True
            End If

            strTemp = CStr(LookupValue(StringResources.StringResources.GetString(529988) & NrdCheck.Name))
            If strTemp = "" Then
                NrdCheck.Checked = True
            Else
                NrdCheck.Checked = False
            End If

            strTemp = AddinGlobals.ReadSetting(CStr(GetResourceObject(529988)) & WyzCheckBox.Name)
            If strTemp <> "" Then
                WyzCheckBox.Checked = False
            Else
                WyzCheckBox.Checked = True
            End If

            strTemp = CStr(LookupValue(CStr(GetResourceObject(529988)) & ZY_firstCFZ.Name))
            If strTemp <> "" Then
                ZY_firstCFZ.Checked = True
            Else
                ZY_firstCFZ.Checked = False
            End If

            strTemp = AddinGlobals.ReadSetting(StringResources.StringResources.GetString(529988) & ZY_CFZclear.Name)
            If strTemp <> "" Then
                ZY_CFZclear.Checked = True
            Else
                ZY_CFZclear.Checked = False
            End If

            strTemp = CStr(LookupValue(CStr(GetResourceObject(529988)) & HighlightCheck.Name))
            If strTemp = "" Then
                HighlightCheck.Checked = False
            Else
                HighlightCheck.Checked = True
            End If

            strTemp = CStr(LookupValue(StringResources.StringResources.GetString(529988) & HighlightToggle.Name))
            If strTemp <> "" Then
                HighlightToggle.Checked = True
            Else
                HighlightToggle.Checked = False
            End If

            strTemp = CStr(LookupValue(StringResources.StringResources.GetString(529988) & GetDataCheckWyz(Me).Name))
            If strTemp <> "" Then
                GetDataCheckWyz(Me).Checked = True
            Else
                GetDataCheckWyz(Me).Checked = False
            End If

            strTemp = AddinGlobals.ReadSetting(CStr(GetResourceObject(529988)) & DcCfzCheck.Name)
            If strTemp <> "" Then
                DcCfzCheck.Checked = True
            Else
                DcCfzCheck.Checked = False
            End If

            ' This is reached only when every step above succeeded.
            _isDone = False
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub
End Class
End Namespace
