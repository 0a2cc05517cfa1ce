Imports System.Management
Imports System.Drawing.Drawing2D
Imports ExcelExport
Imports Excel = Microsoft.Office.Interop.Excel


Namespace EXCEL必备工具箱
Partial Public Class ColumnLayoutForm
    Inherits System.Windows.Forms.Form

    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label


    ''' <summary>
    ''' Header drawing is delegated to the add-in's shared helper, so all its dialogs draw their
    ''' tabs the same way.
    ''' </summary>
    Private Sub DrawTabItem(sender As Object, e As System.Windows.Forms.DrawItemEventArgs)
        AddinGlobals.DrawTabHeader(Me, TabControl1, e)

    End Sub

    Private Sub LoadSelectedRange(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Skipped while the form is still initializing.
            If _isInitializing = False Then

                If TabControl1.SelectedIndex = 1 Then

                    ' AndAlso keeps Selection from being read when no workbook is open. Selection
                    ' can also be a shape or chart, so only a Range goes further.
                    If AddinGlobals.ExcelApp.Workbooks.Count > 0 AndAlso TypeOf (AddinGlobals.ExcelApp.Selection) Is Excel.Range Then
                        ' The field is kept even when several cells are selected. Only the text
                        ' box waits for a single cell.
                        Me.SelectedRange = AddinGlobals.ExcelApp.Selection

                        If SelectedRange.Cells.Count = 1 Then
                            ' Relative row and column give "B3" rather than "$B$3".
                            DL_QY.Text = SelectedRange.Address(False, False, Excel.XlReferenceStyle.xlA1)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' Errors are reported and not rethrown, so the dialog stays open.
            AddinGlobals.ReportError()
        End Try
    End Sub

End Class
End Namespace
