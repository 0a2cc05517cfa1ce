Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    ' The controls the custom-order tab uses and no piece declares, and the helpers the
    ' code calls.
    Partial Public Class MoveColumnsForm

        Friend WithEvents ZDY_Tseries As TextBox
        Friend WithEvents ZDY_R2 As RadioButton
        Friend WithEvents ZDY_N1 As TextBox

        ' The error handler the Catch blocks call.
        Private Shared Sub RunSetup()
            ExcelExport.AddinGlobals.ReportError()
        End Sub

        ' The list refresh and the per-sheet reordering that the handlers call: neither body
        ' survives, so both do nothing.
        Private Sub RefreshLBT()
        End Sub

        Private Sub ProcessSheet(sheet As Excel.Worksheet, rowNum As Integer, items As List(Of String), address As String)
        End Sub
    End Class
End Namespace
