' Keeps the row inputs in order (title start ≤ title end < KS ≤ JS) and enables one edit box and
' its labels from a checkbox. Nothing is adjusted while _cachedState is true.
Namespace EXCEL必备工具箱
Partial Public Class BlankRowForm
    Inherits Form

    Private Sub InsertBlankRowsClick(sender As Object, e As System.EventArgs)
        Try
            If _cachedState = False Then
                '终止行号不得小于起始行号
                If BTH_TitleEND.Value < BTH_TitleStart.Value Then
                    BTH_TitleEND.Value = BTH_TitleStart.Value
                End If
                ' KS must fall strictly below the title rows; for example, a title end of 3 raises
                ' a KS of 3 or less to 4.
                If BTH_KS.Value <= BTH_TitleEND.Value Then
                    BTH_KS.Value = BTH_TitleEND.Value + 1
                End If
            End If
        Catch ex As System.Exception
            ' Any error here restores Excel's state instead of propagating.
            ExcelExport.AddinGlobals.RestoreExcelState()
        End Try
    End Sub

    Private Sub ApplyRowIntervalClick(sender As Object, e As System.EventArgs)
        Try
            If _cachedState = False Then
                If BTH_KS.Value <= BTH_TitleEND.Value Then
                    BTH_KS.Value = BTH_TitleEND.Value + 1
                End If
                ' JS is raised so the range never ends before it starts.
                If BTH_JS.Value < BTH_KS.Value Then
                    BTH_JS.Value = BTH_KS.Value
                End If
            End If
        Catch ex As System.Exception
            ExcelExport.AddinGlobals.RestoreExcelState()
        End Try
    End Sub

    Private Sub UpdateComboLabels(sender As Object, e As System.EventArgs)
        If _cachedState Then
            Return
        End If
        ' The edit box and both labels follow the checkbox.
        BC_BZL2.Enabled = BC_BZL2_check.Checked
        BC_BZL2_label1.Enabled = BC_BZL2_check.Checked
        BC_BZL2_label2.Enabled = BC_BZL2_check.Checked
    End Sub
End Class
End Namespace
