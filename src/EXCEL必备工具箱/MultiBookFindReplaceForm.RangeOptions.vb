Namespace EXCEL必备工具箱
Partial Public Class MultiBookFindReplaceForm
    Inherits System.Windows.Forms.Form

    Private Sub RefreshRangeOptions(sender As Object, e As EventArgs)
        If _isClosingAllowed = True Then : Return : End If
        ' Trim makes a whitespace-only range count as empty, so it selects DUO_RangeR1.
        If Trim(DUO_TextBox2.Text) <> "" Then
            DUO_RangeR2.Checked = True
        Else
            DUO_RangeR1.Checked = True
        End If
    End Sub

    Private Sub RefreshSheetOptions(sender As Object, e As EventArgs)
        If _isClosingAllowed = True Then : Return : End If
        ' Both conditions must hold to select DUO_sheetR3. An empty sheet address changes nothing
        ' here, unlike ApplySheetSelection.
        If DUO_TextBox1.Text <> "" Then : If DuoMhCheck.Checked = True Then : DUO_sheetR3.Checked = True : End If : End If
    End Sub

    Private Sub ApplySheetSelection(sender As Object, e As EventArgs)
        If _isClosingAllowed = True Then : Return : End If
        ' No Trim here, so a sheet address of only spaces still selects DUO_sheetR3.
        If DUO_TextBox1.Text = "" Then
            DUO_sheetR1.Checked = True
        Else
            DUO_sheetR3.Checked = True
        End If
    End Sub

    Private Sub EnableSheetOption2(sender As Object, e As EventArgs)
        If _isClosingAllowed = True Then : Return : End If
        ' DUO_sheetR2 is selected unconditionally, whatever the text boxes hold.
        DUO_sheetR2.Checked = True
    End Sub

End Class


End Namespace
