' While the form is not yet initialized, these handlers make controls follow others: the group box
' and unit checkbox are enabled from check states, and the first radio button is relabeled from
' the combo choice.
Namespace EXCEL必备工具箱
Partial Class CellLocatorForm
    Inherits System.Windows.Forms.Form

    Private Sub OnStatisticsLoad(sender As Object, e As EventArgs)
        If Not _initialized Then
            TJ_GroupBox1.Enabled = ExtendCheck.Checked
        End If
    End Sub

    Private Sub OnUnitApply(sender As Object, e As EventArgs)
        If Not _initialized Then
            UnitCheck.Enabled = SecondModeRadio.Checked
        End If
    End Sub

    Private Sub OnComboChanged(sender As Object, e As EventArgs)
        If _initialized Then Return
        ' Indexes other than 0 and 1, including -1 for no selection, leave the label as it was.
        If ModeCombo.SelectedIndex = 0 Then
            FirstModeRadio.Text = ResourceStrings.StringTable.GetString(537188)
        End If
        If ModeCombo.SelectedIndex = 1 Then
            FirstModeRadio.Text = ResourceStrings.StringTable.GetString(539416)
        End If
    End Sub
End Class
End Namespace
