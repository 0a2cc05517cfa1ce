' Event handlers that keep the merge form's option controls consistent with each other: checking
' one option enables or disables a group of dependent controls, sets or clears a linked checkbox,
' or unchecks a conflicting one. Link labels show fixed messages fetched by number from
' ResourceStrings.StringTable, and the help handlers pass the form to
' AppContext.ErrorReporter.ShowHelp. Apart from the _hintShown flag, the only state involved is
' the controls themselves.
Namespace EXCEL必备工具箱
Partial Class MergeForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Being a Structure, each assignment copies all eight fields, so changing a copy leaves the
    ''' original record untouched.
    ''' </summary>
    Private Structure ConfigRecord
        Dim 起始行 As Integer
        Dim 起始列 As Integer
        Dim 起始单元格 As String
        Dim 表头行数 As Integer
        Dim 表头列数 As Integer
        Dim 表头是否有内容 As Boolean
        Dim 单元格内容 As String
        Dim 表头总行数 As Integer
    End Structure

    ''' <summary>
    ''' Checking PH_FW1 disables the four controls tied to PH_FW2 (Fw2StatusLabel, PH_FW2combo,
    ''' PH_BCSZ, Label6), and unchecking it re-enables them; UpdateFw2Controls sets the same four
    ''' the opposite way, so whichever handler runs last decides their state.
    ''' </summary>
    Private Sub UpdateFw1Controls(sender As Object, e As EventArgs)
        If PH_FW1.Checked Then
            Fw2StatusLabel.Enabled = False
            PH_FW2combo.Enabled = False
            PH_BCSZ.Enabled = False
            Label6.Enabled = False
        Else
            Fw2StatusLabel.Enabled = True
            PH_FW2combo.Enabled = True
            PH_BCSZ.Enabled = True
            Label6.Enabled = True
        End If
    End Sub

    Private Sub UpdateFw2Controls(sender As Object, e As EventArgs)
        If PH_FW2.Checked Then
            Fw2StatusLabel.Enabled = True
            PH_FW2combo.Enabled = True
            PH_BCSZ.Enabled = True
            Label6.Enabled = True
        Else
            Fw2StatusLabel.Enabled = False
            PH_FW2combo.Enabled = False
            PH_BCSZ.Enabled = False
            Label6.Enabled = False
        End If
    End Sub

    Private Sub OnHelpClick(sender As Object, e As EventArgs)
        AppContext.ErrorReporter.ShowHelp(Me)
    End Sub

    Private Sub OnReturnClick(sender As Object, e As EventArgs)
        AppContext.ErrorReporter.ShowHelp(Me)
    End Sub

    ''' <summary>
    ''' Clears PH_Noformat whenever the wired event fires, regardless of the sender's new value.
    ''' </summary>
    Private Sub UpdateNoFormatState(sender As Object, e As EventArgs)
        PH_Noformat.Checked = False
    End Sub

    Private Sub UpdateAllStyleState(sender As Object, e As EventArgs)
        PH_AllStyle.Checked = False
    End Sub

    ''' <summary>
    ''' Mirrors CwjjCheckBox onto CzmlCheckBox both ways, so unchecking CwjjCheckBox also clears
    ''' CzmlCheckBox.
    ''' </summary>
    Private Sub UpdateCzmlState(sender As Object, e As EventArgs)
        If CwjjCheckBox.Checked Then
            CzmlCheckBox.Checked = True
        Else
            CzmlCheckBox.Checked = False
        End If
    End Sub

    Private Sub ShowLinkMessageOne(sender As Object, e As LinkLabelLinkClickedEventArgs)
        MsgBox(ResourceStrings.StringTable.GetString(12600), MsgBoxStyle.OkOnly, Nothing)
    End Sub

    Private Sub OnEmptyClick(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Same mirroring as UpdateCzmlState, applied to PH_cWJJ and PH_Czml.
    ''' </summary>
    Private Sub UpdatePhCheckState(sender As Object, e As EventArgs)
        If PH_cWJJ.Checked Then
            PH_Czml.Checked = True
        Else
            PH_Czml.Checked = False
        End If
    End Sub

    Private Sub ShowLinkMessageTwo(sender As Object, e As LinkLabelLinkClickedEventArgs)
        MsgBox(ResourceStrings.StringTable.GetString(12600), MsgBoxStyle.OkOnly, Nothing)
    End Sub

    ''' <summary>
    ''' Both info links use string 380 as the title and differ only in the message number.
    ''' </summary>
    Private Sub ShowInfoLinkOne(sender As Object, e As LinkLabelLinkClickedEventArgs)
        MsgBox(ResourceStrings.StringTable.GetString(661638), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
    End Sub

    Private Sub UpdateNoFormatCheck(sender As Object, e As EventArgs)
        ' Forces no-format and no-formula on only while _hintShown is False; unchecking
        ' PlaceholderQzfzCheck leaves both as they were.
        If Not _hintShown AndAlso PlaceholderQzfzCheck.Checked Then
            PH_Noformat.Checked = True
            PH_NoFormula.Checked = True
        End If
    End Sub

    Private Sub ShowInfoLinkTwo(sender As Object, e As LinkLabelLinkClickedEventArgs)
        MsgBox(ResourceStrings.StringTable.GetString(661858), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
    End Sub

End Class
End Namespace
