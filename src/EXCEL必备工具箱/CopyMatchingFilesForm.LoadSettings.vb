Namespace EXCEL必备工具箱
Partial Public Class CopyMatchingFilesForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Records that the form is closing, so other code can check the flag.
    ''' </summary>
    Private Sub MarkClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        _isBusy2 = True
    End Sub

    ''' <summary>
    ''' True locks the option groups and the button and shows the progress bar; the default False
    ''' undoes both.
    ''' </summary>
    Private Sub SetControlsEnabled(Optional isDisable As Boolean = False)
        GetGroupBox1(Me).Enabled = Not isDisable
        GetGroupBox2(Me).Enabled = Not isDisable
        GetGroupBox3(Me).Enabled = Not isDisable
        GroupBox4.Enabled = Not isDisable
        GetProgressBar1(Me).Visible = isDisable
        Button1.Enabled = Not isDisable
    End Sub

    ''' <summary>
    ''' Loads saved settings into the controls. Any exception goes to ReportError and stops the
    ''' load, so the controls after the failing step keep their designer values.
    ''' </summary>
    Private Sub RunMainFlow(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim al As String
        Try
            Me.Icon = ExcelExport.AddinGlobals.GetFormIcon(Me)
            al = ""
            al = CStr(ResolveString(ResourceStrings.StringTable.GetString(16142)))
            If al <> "" Then
                ' A non-numeric saved value is ignored and the field keeps its current text.
                If IsNumeric(al) Then
                    GetSJYControl(Me).Text = al
                End If
            End If

            al = ExcelExport.AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(16164))
            If al <> "" Then
                If IsNumeric(al) Then
                    ValueTextBox.Text = al
                End If
            End If

            al = ExcelExport.AddinGlobals.ReadSetting(CStr(LookupText(16184)))
            ' Only sets the box; on any other value its current state is kept.
            If al = CStr(LookupText(10170)) Then
                OptionCheckBox2.Checked = True
            End If

            al = ExcelExport.AddinGlobals.ReadSetting(CStr(LookupText(16206)))
            If al = ResourceStrings.StringTable.GetString(10170) Then
                GetMHControl(Me).Checked = True
            End If

            al = CStr(ResolveString(LookupText(16226)))
            If al = ResourceStrings.StringTable.GetString(10170) Then
                GetBSControl(Me).Checked = True
            End If

            al = ExcelExport.AddinGlobals.ReadSetting(CStr(LookupText(16246)))
            If al = "" Then
                TypeComboBox.SelectedIndex = 0
            Else
                GetComboBox(Me).Text = al
            End If

            al = CStr(ResolveString(LookupText(16266)))
            ' Any non-empty value checks the box; only empty clears it.
            If al <> "" Then
                Me.FolderCheckBox.Checked = True
            Else
                Me.FolderCheckBox.Checked = False
            End If

            al = ExcelExport.AddinGlobals.ReadSetting(CStr(LookupText(16288)))
            ' An empty setting selects the first radio; any other value selects the second.
            If al = "" Then
                GetRadioButton1(Me).Checked = True
                RadioButton2.Checked = False
            Else
                GetRadioButton1(Me).Checked = False
                RadioButton2.Checked = True
            End If

            al = ExcelExport.AddinGlobals.ReadSetting(CStr(LookupText(16308)))
            If al = "" Then
                FirstRadio.Checked = True
                Me.SecondRadio.Checked = False
            Else
                FirstRadio.Checked = False
                GetFS2(Me).Checked = True
            End If

            ' Must follow the radio setup so that each group's enabled state matches the chosen
            ' mode.
            GetGroup1(Me).Enabled = FirstRadio.Checked
            GetGroup2(Me).Enabled = GetFS2(Me).Checked

            al = ExcelExport.AddinGlobals.ReadSetting(CStr(LookupText(16328)))
            Me.NameTextBox.Text = al
            ' Reached only when every step above succeeded.
            _isBusy = False
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub ApplyWindowSettings(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Dispose()
    End Sub

    Private Sub OpenHelp(ByVal sender As Object, ByVal e As System.EventArgs)
        ExcelExport.AddinGlobals.ShowHelp(Me)
    End Sub
End Class
End Namespace
