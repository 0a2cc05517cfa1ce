' Turns the current Excel selection into a range whose whole-row or whole-column spans are clipped
' to the worksheet's used range, and checks network reachability by ping. Each selected area gets
' its own bounds, and the areas are joined with Union. Errors in the range code show a message box
' and return Nothing, while ping errors are swallowed and yield False.
Imports Microsoft.Office.Interop

Namespace ExcelTools
    Partial Friend Module ExcelHelpers

        Public Function CollectSelectedRange(Optional ByVal a As Excel.Worksheet = Nothing) As Excel.Range
            Dim result As Excel.Range = Nothing
            Dim firstRow As Integer
            Dim firstColumn As Integer
            Dim lastRow As Integer
            Dim lastColumn As Integer
            Try
                Dim app As Excel.Application = ExcelHost.ExcelHost.ExcelApp
                ' Any selection whose type name differs from the table literal returns Nothing
                ' before the cast below.
                If TypeName(app.Selection) <> StringResources.LiteralTable.GetLiteral(21414) Then
                    Return Nothing
                End If

                Dim selection As Excel.Range = CType(app.Selection, Excel.Range)
                ' When no sheet is passed, the active sheet supplies the row and column counts and
                ' the used range.
                If a Is Nothing Then
                    a = CType(app.ActiveSheet, Excel.Worksheet)
                End If

                For index As Integer = 1 To GetAreasCount(selection.Areas)
                    ' Zero means a bound is unset, and resetting per area keeps one area's clipped
                    ' bounds from leaking into the next.
                    firstRow = 0
                    lastRow = 0
                    firstColumn = 0
                    lastColumn = 0
                    Dim area As Excel.Range = selection.Areas(index)

                    ' An area covering every sheet row takes its rows from the used range; with a
                    ' used range of B3:D10, rows become 3 through 3+8-1=10.
                    If GetRangeCount(area.Rows) = GetRangeCount(a.Rows) Then
                        firstRow = CInt(a.UsedRange.Cells(1).Row)
                        lastRow = firstRow + a.UsedRange.Rows.Count - 1
                    End If

                    If GetRangeCount(area.Columns) = a.Columns.Count Then
                        firstColumn = CInt(a.UsedRange.Cells(1).Column)
                        lastColumn = firstColumn + a.UsedRange.Columns.Count - 1
                    End If

                    ' Bounds still unset fall back to the area's own first cell and size.
                    If firstRow = 0 Then
                        firstRow = CInt(area.Cells(1).Row)
                    End If
                    If firstColumn = 0 Then
                        firstColumn = CInt(area.Cells(1).Column)
                    End If
                    If lastRow = 0 Then
                        lastRow = firstRow + GetRangeCount(area.Rows) - 1
                    End If
                    If lastColumn = 0 Then
                        lastColumn = firstColumn + GetRangeCount(area.Columns) - 1
                    End If

                    ' The first area seeds the result and later areas are unioned onto it.
                    If result Is Nothing Then
                        result = app.Range(app.Cells(firstRow, firstColumn), app.Cells(lastRow, lastColumn))
                    Else
                        result = app.Union(result, app.Range(app.Cells(firstRow, firstColumn), app.Cells(lastRow, lastColumn)))
                    End If
                Next

                app = Nothing
                Return result
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Information, "操作不可用")
                Return Nothing
            End Try
        End Function

        Public Function IsNetworkAvailable() As Boolean
            Dim result As Boolean = False
            Try
                Using pinger As New System.Net.NetworkInformation.Ping()
                ' Only a successful reply sets True; a failed ping or an exception leaves False.
                If pinger.Send("www.baidu.com").Status = System.Net.NetworkInformation.IPStatus.Success Then
                    result = True
                End If
                End Using
            Catch ex As Exception
            End Try
            Return result
        End Function

    End Module
End Namespace
