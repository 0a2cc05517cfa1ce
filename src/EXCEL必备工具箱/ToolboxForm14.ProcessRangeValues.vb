' Passes every cell value of a range through Validation.ExcelHelper.ReadCellValue and writes the
' results back, one area at a time. Single-cell areas are converted directly, while larger areas
' are read into an array, converted, and written back together.
Imports Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class ToolboxForm14
        Inherits Form

        Private Sub ProcessRangeValues(ByRef target As Range)
            Dim values As Object(,)
            Dim rowCount As Integer
            Dim row As Integer
            Dim col As Integer

            Try
                If target Is Nothing Then
                    Return
                End If

                ' Each area is handled separately because the Value of a multi-area range covers
                ' only its first area.
                For Each area As Range In target.Areas
                    ' A single cell's Value is a scalar, not a 2D array, so the cast below would
                    ' fail for it.
                    If area.Rows.Count = 1 AndAlso GetRangeCount(area.Columns) = 1 Then
                        area.Value = Validation.ExcelHelper.ReadCellValue(area.Value, True, False)
                    Else
                        ' Excel returns this array 1-based in both dimensions, matching the loops;
                        ' a 3x2 area gives values(1..3, 1..2).
                        values = CType(area.Value, Object(,))
                        rowCount = area.Rows.Count
                        For row = 1 To rowCount
                            For col = 1 To area.Columns.Count
                                values(row, col) = Validation.ExcelHelper.ReadCellValue(values(row, col), True, False)
                            Next
                        Next
                        ' Writing the whole array back is one call to Excel instead of one per
                        ' cell.
                        area.Value = values
                    End If
                Next
            Catch ex As Exception
                ' Any failure is reported rather than raised, and areas already written stay
                ' changed.
                AppContext.AddinGlobals.ReportError()
            End Try
        End Sub

        Private Sub OnFormLoad(sender As Object, e As EventArgs)
            AppContext.AddinGlobals.CloseForm(Me)
        End Sub

        Private Sub OnCancelClick(sender As Object, e As EventArgs)
            Close()
        End Sub

        Private Sub OnRefreshClick(sender As Object, e As EventArgs)
            ReleaseHandle(Me)
        End Sub
    End Class
End Namespace
