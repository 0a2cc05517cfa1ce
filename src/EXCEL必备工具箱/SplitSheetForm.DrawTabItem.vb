Namespace EXCEL必备工具箱
    Partial Public Class SplitSheetForm
        Inherits System.Windows.Forms.Form

        Public WithEvents Label3 As Label
        Public WithEvents Label2 As Label
        Public WithEvents Label1 As Label

        Private Sub DrawTabItem(sender As Object, e As DrawItemEventArgs)
            Global.ExcelExport.AddinGlobals.DrawTabHeader(Me, TabControl1, e)
        End Sub

        Private Sub ApplyControlStates(sender As Object, e As EventArgs)
            ' A true stored flag leaves visibility untouched. A flag of Nothing converts to False,
            ' so the check box still applies.
            If CBool(_savedState) Then Return
            ' An Indeterminate check box matches neither branch, so the labels and counters keep
            ' their current visibility.
            If 富文本框_富文本框背景色_.CheckState = CheckState.Unchecked Then
                Label1.Visible = False
                Label2.Visible = False
                Label3.Visible = False
                StartCounter.Visible = False
                EndCounter.Visible = False
            End If
            If 富文本框_富文本框背景色_.CheckState = CheckState.Checked Then
                Label1.Visible = True
                Label2.Visible = True
                Label3.Visible = True
                StartCounter.Visible = True
                EndCounter.Visible = True
            End If
        End Sub
    End Class
End Namespace
