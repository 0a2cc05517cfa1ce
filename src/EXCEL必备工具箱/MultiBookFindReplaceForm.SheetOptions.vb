Namespace EXCEL必备工具箱
    Partial Public Class MultiBookFindReplaceForm
        Inherits Form

        Private Sub OnCancelClick(ByVal sender As Object, ByVal e As EventArgs)
            AppContext.AddinGlobals.CloseForm(Me)
        End Sub

        Private Sub OnApplyClick(ByVal sender As Object, ByVal e As EventArgs)
            If _isClosingAllowed = True Then
                Exit Sub
            End If

            If YI_CheckBox4.Checked = True Then
                If GetYiRangeR2(Me).Checked = True Then
                    YI_Text2.Enabled = False
                Else
                    ' Reached when the check box is ticked but the range option is not. The user
                    ' is warned before the other control is disabled.
                    MsgBox("请选择工作表!", MsgBoxStyle.Information, "")
                    GetYI_Text2(Me).Enabled = False
                End If
            Else
                YI_Text2.Enabled = True
            End If
        End Sub

        Private Sub OnSheetOptionChanged(ByVal sender As Object, ByVal e As EventArgs)
            If _isClosingAllowed = True Then
                Exit Sub
            End If

            ' Trim makes text of only spaces count as empty. These handlers only ever enable
            ' controls; nothing here disables them again.
            If Trim(GetYiTextBox2(Me).Text) = "" Then
                GetYiRangeR1(Me).Enabled = True
            Else
                GetYiRangeR2(Me).Enabled = True
            End If
        End Sub

        Private Sub OnSourceChanged(ByVal sender As Object, ByVal e As EventArgs)
            If _isClosingAllowed = True Then
                Exit Sub
            End If

            ' There is no Trim here, so text of only spaces passes this check.
            If GetYiTextBox1(Me).Text = "" Then
                Exit Sub
            End If

            If GetYiMh(Me).Checked = True Then
                GetYiSheetR3(Me).Enabled = True
            End If
        End Sub

        Private Sub OnSourceTextChanged(ByVal sender As Object, ByVal e As EventArgs)
            If _isClosingAllowed = True Then
                Exit Sub
            End If

            If YI_TextBox1.Text = "" Then
                YI_sheetR1.Enabled = True
            Else
                GetYiSheetR3(Me).Enabled = True
            End If
        End Sub

        Private Sub InitializeSheetOptions(ByVal sender As Object, ByVal e As EventArgs)
            If Not _isClosingAllowed Then
                YI_sheetR2.Enabled = True
            End If
        End Sub

    End Class
End Namespace
