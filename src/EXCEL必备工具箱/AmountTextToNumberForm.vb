Imports Microsoft.Office.Interop

Namespace EXCEL必备工具箱
Partial Public Class AmountTextToNumberForm
    Inherits System.Windows.Forms.Form

    Private _isBusy As Boolean
    Private can_not_close As Boolean

    Private Sub HandleFormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs)
        can_not_close = True
    End Sub

    ''' <summary>
    ''' True means busy: inputs and Button1 are disabled and progress is shown. The default restores
    ''' them.
    ''' </summary>
    Private Sub SetControlsEnabled(Optional ByVal d As Boolean = False)
        GroupBox1.Enabled = Not d
        GroupBox2.Enabled = Not d
        GroupBox3.Enabled = Not d
        ProgressBar1.Visible = d
        Button1.Enabled = Not d
    End Sub

    Private Sub OnSecondaryButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub OnRunButtonClick(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Me.Icon = ExcelExport.AddinGlobals.GetFormIcon(Me)
            ' Throws if ComXS has no items; the Catch below reports it.
            ComXS.SelectedIndex = 0
            ' With no workbook open, neither Fw1 nor Fw2 is set here, so the option buttons keep
            ' their current state.
            If ExcelExport.AddinGlobals.ExcelApplication.Workbooks.Count > 0 Then
                '有表
                If TypeName(ExcelExport.AddinGlobals.ExcelApplication.Selection) = ResourceStrings.StringTable.GetString(8906) Then
                    Dim rg As Excel.Range = ExcelExport.AddinGlobals.ExcelApplication.Selection
                    ' Fw1 only for exactly one cell whose late-bound property reads Nothing.
                    ' AndAlso skips that property read when the count is not 1.
                    If Validation.ExcelHelper.CountCells(rg) = 1 AndAlso CallByName(ExcelExport.AddinGlobals.ExcelApplication.Selection, GetResourceString(21678), CallType.Get) Is Nothing Then
                        Fw1.Checked = True
                    Else
                        Fw2.Checked = True
                    End If
                Else
                    Fw2.Checked = True
                End If
            End If
            ComXS.SelectedIndex = 0
            ' Cleared only when no exception occurs; after an error the flag keeps its prior
            ' value.
            _isBusy = False
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub OnHelpButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

End Class
End Namespace
