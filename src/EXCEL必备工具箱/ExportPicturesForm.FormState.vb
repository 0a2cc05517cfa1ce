Namespace EXCEL必备工具箱
Partial Public Class ExportPicturesForm
    Inherits Form

    Private Sub HandleFormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Me.Icon = AddinGlobals.GetFormIcon(Me)
            ' The combo starts on its first item. If the combo has no items this throws, and the
            ' Catch below reports it.
            GJ_ComboBox1.SelectedIndex = 0
            ' Val turns a missing or non-numeric stored value into 0, so the first tab opens when
            ' no tab has been saved yet.
            TabControl1.SelectedIndex = CInt(Val(AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(137016))))
            _isBusy = False
        Catch ex As System.Exception
            AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub HandleFormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs)
        ' Set once closing begins and never cleared in this class.
        _isClosing = True
    End Sub

    Private Sub HandleSelectedTabChanged(sender As Object, e As System.EventArgs)
        ' The tab is saved only while no task is running.
        If _isBusy = False Then
            AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(137016), CStr(TabControl1.SelectedIndex))
        End If
    End Sub

    Private Sub TabControl1_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)
        AddinGlobals.DrawTabHeader(Me, TabControl1, e)
    End Sub

    ''' <summary>
    ''' Passing True marks a task as running: it locks both option panels and their buttons and
    ''' shows both progress bars. Calling with no argument unlocks everything and hides the bars.
    ''' </summary>
    Private Sub SetOptionControlsEnabled(Optional state As Boolean = False)
        Frame2.Enabled = Not state
        GroupBox1.Enabled = Not state
        GroupBox2.Enabled = Not state
        CheckBox1.Enabled = Not state
        ProgressBar1.Visible = state
        Button1.Enabled = Not state
        GroupBox6.Enabled = Not state
        GroupBox3.Enabled = Not state
        GroupBox4.Enabled = Not state
        ProgressBar2.Visible = state
        Button4.Enabled = Not state
    End Sub

    ''' <summary>
    ''' Same lock and progress-bar switch as above, for the GJ_ controls only.
    ''' </summary>
    Private Sub SetGroupBoxesEnabled(Optional state As Boolean = False)
        GJ_GroupBox1.Enabled = Not state
        GJ_GroupBox2.Enabled = Not state
        GJ_GroupBox3.Enabled = Not state
        GJ_ProgressBar1.Visible = state
        GJ_Button1.Enabled = Not state
    End Sub

    Private Sub HandleActionClick(sender As System.Object, e As System.EventArgs)
        ReleaseObject(Me)
    End Sub

    Private Sub HandleDialogClick(sender As System.Object, e As System.EventArgs)
        MethodCaller.Bind(Me, MethodCaller.Close)
    End Sub

    Private Sub UpdateRadioStates(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Picking rPZTP forces RadioR1 on and disables FdblUpDown. Picking OptionRadio forces R0
        ' on and enables it again.
        If rPZTP.Checked = True Then
            RadioR1.Checked = True
            FdblUpDown.Enabled = False
        End If
        If OptionRadio.Checked = True Then
            R0.Checked = True
            FdblUpDown.Enabled = True
        End If
    End Sub

    Private Sub HandleHelpLinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        MsgBox(ResourceStrings.StringTable.GetString(137582), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
    End Sub

    Private Sub UpdateLinkEnabledState(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Czml is usable only while RadioFold is checked.
        If RadioFold.Checked = True Then
            Czml.Enabled = True
        Else
            Czml.Enabled = False
        End If
    End Sub

    Private Sub HandleSupportLinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        MsgBox(ResourceStrings.StringTable.GetString(137582), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
    End Sub

    Private Sub HandleFormShown(sender As System.Object, e As System.EventArgs)
        MethodCaller.Bind(Me, MethodCaller.Close)
    End Sub

    Private Sub HandleSecondActionClick(sender As System.Object, e As System.EventArgs)
        ReleaseObject(Me)
    End Sub

End Class
End Namespace
