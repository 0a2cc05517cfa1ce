Imports Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Public Class BatchCellToolsForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills each blank cell from the one above and returns the count. A run of blanks fills fully
    ''' because the loop goes top to bottom, so each filled cell feeds the next.
    ''' </summary>
    Private Function 向下填充(ByRef R As Range) As Integer

        Dim Num As Integer
        Dim B, S As Range
        Dim C As Object
        Num = 0

        Try
            For Each B In R
                If B.Row > 1 Then
                    ' An empty Formula means the cell has neither a constant nor a formula.
                    If B.Formula = "" Then
                        S = B.Offset(-1, 0)
                        C = S.Value
                        ' Sources that are Nothing or fail this check are skipped and not counted.
                        If C Is Nothing OrElse Global.Validation.ExcelHelper.IsErrorCellValue(C) Then Continue For
                        B.Value = Global.Validation.ExcelHelper.ReadCellValue(C, True, False)
                        If S.HorizontalAlignment IsNot Nothing Then
                            B.HorizontalAlignment = S.HorizontalAlignment
                        End If
                        If S.NumberFormatLocal IsNot Nothing Then
                            B.NumberFormatLocal = S.NumberFormatLocal
                        End If
                        Num = Num + 1
                    End If
                End If
            Next
            向下填充 = Num
        Catch ex As Exception

            ' The result is never assigned on this path, so the function returns 0 even if some
            ' cells were already written.
            AppContext.AddinGlobals.ReportError()

        End Try


    End Function

    ''' <summary>
    ''' Rows are walked bottom-up so a copied value can pass on to the next blank above.
    ''' </summary>
    Private Function 向上填充(ByVal R As Range) As Integer

        Dim Num As Integer = 0
        Try
            Dim A As Range = Nothing
            For Each D As Range In R.Areas
                Dim H As Integer = GetRangeCount(D.Rows)
                While H >= 1
                    For K As Integer = 1 To D.Columns.Count
                        ' Cells(H, K) is relative to the area's top-left corner, not the sheet.
                        A = D.Cells(H, K)
                        If A.Row > 1 Then
                            If GetRangeRow(A) = CallByName(D.Cells(1), CStr(GetResourceString(17012)), CallType.Get) Then
                                If A.Formula <> "" And A.Offset(-1, 0).Formula = "" Then
                                    Dim C As Object = A.Value
                                    If C IsNot Nothing AndAlso Not CheckValueEmpty(C) Then
                                        Dim S As Range = A.Offset(-1, 0)
                                        S.Value = Global.Validation.ExcelHelper.ReadCellValue(C, True, False)

                                        If A.HorizontalAlignment IsNot Nothing Then
                                            S.HorizontalAlignment = A.HorizontalAlignment
                                        End If

                                        If A.NumberFormatLocal IsNot Nothing Then
                                            S.NumberFormatLocal = A.NumberFormatLocal
                                        End If

                                        Num = Num + 1
                                    End If
                                End If
                            End If
                        End If
                    Next
                    H -= 1
                End While
            Next
            向上填充 = Num
        Catch ex As Exception

            AppContext.AddinGlobals.ReportError()

        End Try


    End Function

End Class
End Namespace
