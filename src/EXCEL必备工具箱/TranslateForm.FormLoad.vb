' Restores the translation dialog's saved choices on load and manages its busy and cancel state.
' Loading matches a stored string to pick one of three service radio buttons, which selects the
' language table whose keys fill both combo boxes. Saved source and target names are applied only
' if that table contains them. Closing the form only raises a cancel flag for other code to read.
Namespace EXCEL必备工具箱
Partial Class TranslateForm
    Inherits System.Windows.Forms.Form

    Private Sub HandleFormClosing(sender As Object, e As FormClosingEventArgs)
        _cancelRequested = True
    End Sub

    ''' <summary>
    ''' Called with no argument, busy is False, so the controls are re-enabled and the progress bar
    ''' hidden.
    ''' </summary>
    Private Sub SetBusy(Optional busy As Boolean = False)
        GroupBox1.Enabled = Not busy
        GroupBox2.Enabled = Not busy
        GroupBox3.Enabled = Not busy
        ProgressBar1.Visible = busy
        Button1.Enabled = Not busy
    End Sub

    Private Sub OnFormLoad(sender As Object, e As EventArgs)
        Dim setting As String
        Try
            Me.Font = ExcelExport.AddinGlobals.GetFormFont(Me)

            setting = CStr(GetResourceObject(ResourceStrings.StringTable.GetString(72244)))
            If setting = ResourceStrings.StringTable.GetString(71796) Then
                RadioGoogle.Checked = True
            End If
            If setting = ResourceStrings.StringTable.GetString(71830) Then
                RadioYouDao.Checked = True
            End If
            If setting = ResourceStrings.StringTable.GetString(71758) Then
                RadioBing.Checked = True
            End If

            ' If the stored string matched none of the three values and no radio is already
            ' checked, _currentLanguages keeps its earlier value.
            If RadioGoogle.Checked Then
                _currentLanguages = _googleLanguages
            End If
            If RadioYouDao.Checked Then
                _currentLanguages = _bingOptions
            End If
            If RadioBing.Checked Then
                _currentLanguages = _baiduLanguages
            End If

            setting = CStr(GetResourceObject(ResourceStrings.StringTable.GetString(72266)))
            If setting = ResourceStrings.StringTable.GetString(2462) Then
                WZ1.Checked = True
                RadioEngineTwo.Checked = False
            Else
                WZ1.Checked = False
                RadioEngineTwo.Checked = True
            End If

            ComboBox1.Items.AddRange(_currentLanguages.Keys.ToArray())
            ComboBox2.Items.AddRange(_currentLanguages.Keys.ToArray())
            ComboBox1.SelectedIndex = 0
            ComboBox2.Items.Remove(ResourceStrings.StringTable.GetString(68122))
            ComboBox2.SelectedIndex = 0

            setting = ExcelExport.AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(72292))
            ' An empty or unknown saved name leaves the first entry selected.
            If setting <> "" Then
                If _currentLanguages.Keys.Contains(setting) Then
                    ComboBox1.Text = setting
                End If
            End If

            setting = ExcelExport.AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(72330))
            If setting <> "" Then
                If _currentLanguages.Keys.Contains(setting) Then
                    ComboBox2.Text = setting
                End If
            End If

            _components2 = False
        Catch ex As Exception
            ClearErrorState()
        End Try
    End Sub
End Class
End Namespace
