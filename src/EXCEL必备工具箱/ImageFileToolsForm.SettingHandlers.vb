Namespace EXCEL必备工具箱
Partial Public Class ImageFileToolsForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Empty text means off for some settings and on for others (for example, this one saves empty
    ''' when PrimaryRadio is checked), so check each key before changing a value.
    ''' </summary>
    Private Sub CheckConfigAndNotify(sender As Object, e As EventArgs)
        If _cancelRequested Then
            Exit Sub
        End If
        If PrimaryRadio.Checked Then
            ExcelExport.AddinGlobals.SaveSetting(StringResources.StringResources.GetString(220500), "")
        Else
            ExcelExport.AddinGlobals.SaveSetting(CStr(GetText(220500)), CStr(GetText(2462)))
        End If
    End Sub

    Private Sub ValidateSelectedRange(sender As Object, e As EventArgs)
        If _cancelRequested Then
            Exit Sub
        End If
        If SecondaryRadio.Checked Then
            ExcelExport.AddinGlobals.SaveSetting(CStr(GetText(220602)), StringResources.StringResources.GetString(10170))
        Else
            ExcelExport.AddinGlobals.SaveSetting(CStr(GetText(220602)), "")
        End If
    End Sub

    Private Sub ToggleWorkbookLock(sender As Object, e As EventArgs)
        If _cancelRequested Then
            Exit Sub
        End If
        ' The radio for this field is checked before the value is saved, so the chosen mode always
        ' matches the field the user last edited.
        PrimaryRadio.Checked = True
        ExcelExport.AddinGlobals.SaveSetting(StringResources.StringResources.GetString(220546), GetFblSizeField(Me).Text)
    End Sub

    Private Sub RefreshTableStatus(sender As Object, e As EventArgs)
        If _cancelRequested Then
            Exit Sub
        End If
        ' Changing this value implies the option it belongs to, so the checkbox is turned on
        ' first.
        FirstCheckBox.Checked = True
        ExcelExport.AddinGlobals.SaveSetting(StringResources.StringResources.GetString(220830), CStr(TZ_nHLdX.Value))
    End Sub

    Private Sub ApplyWidthSetting(sender As Object, e As EventArgs)
        If _cancelRequested Then
            Exit Sub
        End If
        ' Width and height share the same mode, so editing either one selects it.
        GetRatioR2(Me).Checked = True
        ProcessPair(GetText(220648), TZ_txtWidth.Text)
    End Sub

    Private Sub ApplyHeightSetting(sender As Object, e As EventArgs)
        If _cancelRequested Then
            Exit Sub
        End If
        GetRatioR2(Me).Checked = True
        ProcessPair(GetText(220682), TZ_txtHeight.Text)
    End Sub

    Private Sub ApplyRatioSetting(sender As Object, e As EventArgs)
        If _cancelRequested Then
            Exit Sub
        End If
        GetRatioR3(Me).Checked = True
        ' The key is a fixed prefix plus a property read by name from the sender, so one handler
        ' can serve several controls and each gets its own key. If the sender lacks either
        ' property, CallByName throws at run time.
        ProcessPair(CStr(StringResources.StringResources.GetString(220718) & CallByName(sender, StringResources.StringResources.GetString(43576), CallType.Get)), CStr(CallByName(sender, CStr(GetText(44630)), CallType.Get)))
    End Sub

    Private Sub ExportSheetRows(sender As Object, e As EventArgs)
        If _cancelRequested Then
            Exit Sub
        End If
        RadioOptionThree.Checked = True
        ' This uses the same sender-based key as the ratio handler, but clears the value.
        ProcessPair(CStr(GetText(220718) & CallByName(sender, CStr(GetText(43576)), CallType.Get)), "")
    End Sub

    Private Sub SyncHeightState(sender As Object, e As EventArgs)
        If _cancelRequested Then
            Exit Sub
        End If
        SecondaryRadio.Checked = True
        ' When this option is on, the height box is emptied and disabled. When it is off, the
        ' box is editable.
        If GetBlackCheck(Me).Checked Then
            ProcessPair(StringResources.StringResources.GetString(220736), "")
            TZ_txtHeight.Text = ""
            TZ_txtHeight.Enabled = False
            ' Set the background color together with Enabled so the box looks editable only when
            ' it can be edited.
            TZ_txtHeight.BackColor = SystemColors.Control
        Else
            ExcelExport.AddinGlobals.SaveSetting(StringResources.StringResources.GetString(220736), CStr(GetText(2462)))
            GetHeightBox(Me).Enabled = True
            ' The window color shows that the box is enabled.
            GetHeightBox(Me).BackColor = SystemColors.Window
        End If
    End Sub

    Private Sub WarnMissingSelection(sender As Object, e As EventArgs)
        If _cancelRequested Then
            Exit Sub
        End If
        ProcessPair(StringResources.StringResources.GetString(220764), GetFormatCombo(Me).Text)
    End Sub

    Private Sub UpdateFileOption(sender As Object, e As EventArgs)
        If _cancelRequested Then
            Exit Sub
        End If
        If SecondCheckBox.Checked Then
            ProcessPair(StringResources.StringResources.GetString(220858), "")
        Else
            ExcelExport.AddinGlobals.SaveSetting(StringResources.StringResources.GetString(220858), StringResources.StringResources.GetString(2462))
        End If
    End Sub

    Private Sub CheckColumnFilter(sender As Object, e As EventArgs)
        If _cancelRequested Then
            Exit Sub
        End If
        If FirstCheckBox.Checked Then
            ExcelExport.AddinGlobals.SaveSetting(StringResources.StringResources.GetString(220798), CStr(GetText(10170)))
        Else
            ExcelExport.AddinGlobals.SaveSetting(StringResources.StringResources.GetString(220798), "")
        End If
    End Sub

    Private Sub ConfirmOverwrite(sender As Object, e As EventArgs)
        If _cancelRequested Then
            Exit Sub
        End If
        If FirstModeRadio.Checked Then
            ProcessPair(StringResources.StringResources.GetString(220522), "")
        Else
            ExcelExport.AddinGlobals.SaveSetting(StringResources.StringResources.GetString(220522), CStr(GetText(2462)))
        End If
    End Sub

    Private Sub ResetCellFormat(sender As Object, e As EventArgs)
        If _cancelRequested Then
            Exit Sub
        End If
        If GetTzXq2(Me).Checked Then
            ProcessPair(StringResources.StringResources.GetString(220624), StringResources.StringResources.GetString(10170))
        Else
            ExcelExport.AddinGlobals.SaveSetting(StringResources.StringResources.GetString(220624), "")
        End If
    End Sub

    Private Sub ProcessSheetQueue(sender As Object, e As EventArgs)
        If _cancelRequested Then
            Exit Sub
        End If
        FirstModeRadio.Checked = True
        If GetTzChkZml(Me).Checked Then
            ExcelExport.AddinGlobals.SaveSetting(CStr(GetText(220572)), StringResources.StringResources.GetString(10170))
        Else
            ExcelExport.AddinGlobals.SaveSetting(CStr(GetText(220572)), "")
        End If
    End Sub

    Private Sub OpenHelpPage(sender As Object, e As EventArgs)
        AddinGlobals.ShowHelp(Me)
    End Sub

    ''' <summary>
    ''' This closes the panel by disposing it. Any exception during disposal is swallowed, so the
    ''' close never fails for the caller.
    ''' </summary>
    Private Sub RunGuardedAction(sender As Object, e As EventArgs)
        Try
            ' The busy flag is set before disposal starts, so it is already true if disposal
            ' throws.
            _isBusy = True
            If Me IsNot Nothing Then
                Me.Dispose()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ShowSaveNotice(sender As Object, e As EventArgs)
        If _cancelRequested Then
            Exit Sub
        End If
        If XZ_XQ1.Checked Then
            ExcelExport.AddinGlobals.SaveSetting(CStr(GetText(220916)), "")
        Else
            ExcelExport.AddinGlobals.SaveSetting(StringResources.StringResources.GetString(220916), CStr(GetText(2462)))
        End If
    End Sub

    Private Sub PromptForPath(sender As Object, e As EventArgs)
        If _cancelRequested Then
            Exit Sub
        End If
        If GetXzXq2(Me).Checked Then
            ExcelExport.AddinGlobals.SaveSetting(CStr(GetText(220946)), StringResources.StringResources.GetString(10170))
        Else
            ExcelExport.AddinGlobals.SaveSetting(StringResources.StringResources.GetString(220946), "")
        End If
    End Sub

    Private Sub ExecuteBatchCopy(sender As Object, e As EventArgs)
        If _cancelRequested Then
            Exit Sub
        End If
        GetXzXq1(Me).Checked = True
        If GetXzChkZml(Me).Checked Then
            ExcelExport.AddinGlobals.SaveSetting(CStr(GetText(220976)), CStr(GetText(10170)))
        Else
            ProcessPair(StringResources.StringResources.GetString(220976), "")
        End If
    End Sub

    Private Sub ShowLicenseInfo(sender As Object, e As EventArgs)
        If _cancelRequested Then
            Exit Sub
        End If
        If GetXzChk1(Me).Checked Then
            ProcessPair(StringResources.StringResources.GetString(221138), GetText(10170))
        Else
            ExcelExport.AddinGlobals.SaveSetting(StringResources.StringResources.GetString(221138), "")
        End If
    End Sub

    Private Sub CheckPasswordPrompt(sender As Object, e As EventArgs)
        If _cancelRequested Then
            Exit Sub
        End If
        If XZ_chk2.Checked Then
            ExcelExport.AddinGlobals.SaveSetting(CStr(GetText(221170)), CStr(GetText(10170)))
        Else
            ExcelExport.AddinGlobals.SaveSetting(CStr(GetText(221170)), "")
        End If
    End Sub
End Class
End Namespace
