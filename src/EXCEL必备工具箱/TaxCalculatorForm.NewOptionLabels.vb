Namespace EXCEL必备工具箱
    Partial Public Class TaxCalculatorForm
        Inherits Form

        ''' <summary>
        ''' Each checked option overwrites the same labels, so a later block wins if several are
        ''' checked; with none checked, texts and enabled states stay unchanged.
        ''' </summary>
        Public Sub newTZ()
            If NewOption1.Checked Then
                Me.newLabel1.Text = ResourceStrings.StringTable.GetString(685438)
                NewLabel2.Text = ResourceStrings.StringTable.GetString(685382)
                NewLabel6.Text = ResourceStrings.StringTable.GetString(689882)
                NewLabel4.Enabled = True
                NewText3.Enabled = True
                NewLabel5.Enabled = True
                Me.NewText4.Enabled = True
                NewJS.Text = ResourceStrings.StringTable.GetString(685348)
            End If
            If NewOption2.Checked Then
                Me.newLabel1.Text = ResourceStrings.StringTable.GetString(685438)
                NewLabel2.Text = ResourceStrings.StringTable.GetString(689896)
                NewLabel6.Text = ResourceStrings.StringTable.GetString(685672)
                NewLabel4.Enabled = True
                NewText3.Enabled = True
                NewLabel5.Enabled = True
                Me.NewText4.Enabled = True
                NewJS.Text = ResourceStrings.StringTable.GetString(21820)
            End If
            If NewOption3.Checked Then
                Me.newLabel1.Text = ResourceStrings.StringTable.GetString(689914)
                NewLabel2.Text = ResourceStrings.StringTable.GetString(685382)
                NewLabel6.Text = ResourceStrings.StringTable.GetString(689928)
                ' Only the third option disables these inputs; the first two re-enable them on
                ' every switch back.
                NewLabel4.Enabled = False
                NewText3.Enabled = False
                NewLabel5.Enabled = False
                Me.NewText4.Enabled = False
                NewJS.Text = ResourceStrings.StringTable.GetString(685348)
            End If
            ' Recalculate only once a sheet name is recorded; an empty name skips it.
            If ExcelExport.AddinGlobals.LastSheetName <> "" Then
                OnCalculateClick(Me, New EventArgs())
            End If
        End Sub
    End Class
End Namespace
