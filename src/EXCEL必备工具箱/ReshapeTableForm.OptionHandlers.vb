Namespace EXCEL必备工具箱
Partial Public Class ReshapeTableForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Late-bound value used as the busy flag; each handler below acts only while it evaluates to
    ''' False.
    ''' </summary>
    Private _activeWorkbook As Object

    Private Sub OnFirstButtonClick(ByVal a As Object, ByVal b As System.EventArgs)
        If _activeWorkbook = False Then
            EW_R1.Checked = True
        End If

    End Sub

    Private Sub OnSecondButtonClick(ByVal a As Object, ByVal b As System.EventArgs)
        If _activeWorkbook = False Then
            EW_R2.Checked = True

        End If
    End Sub

    Private Sub OnApplyClick(ByVal a As Object, ByVal b As System.EventArgs)
        ' The same busy check as the buttons, written with CBool instead of a comparison.
        If Not CBool(_activeWorkbook) Then

            Try
                ' The check options mirror the radio options in this order, so a failure here
                ' leaves EW_HLCF unchanged.
                EW_XJ.Checked = EW_R1.Checked
                EW_HLCF.Checked = EW_R2.Checked
            Catch ex As Exception
                ' Any copy failure is handed to this call and never reaches the caller.
                Call ExcelExport.AddinGlobals.ReportError()
            End Try
        End If
    End Sub

End Class
End Namespace
