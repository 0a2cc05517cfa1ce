' Computes the cells of range a that lie outside range b on the same sheet, using Excel's Union
' and Intersect. For each area of b, it builds that area's complement from whole rows above and
' below it and whole columns left and right of it. It intersects these complements across all
' areas, then intersects the result with a. Missing inputs, parents that differ on a looked-up
' property, or identical addresses give Nothing. On an exception it resets Excel's calculation,
' cursor, screen updating and alerts, and may show a message box.
Imports Excel = Microsoft.Office.Interop.Excel

Namespace ExcelHelpers
Partial Module RangeHelpers
    Public Function CombineRanges(ByVal a As Excel.Range, ByVal b As Excel.Range) As Excel.Range
        Dim rTemp As Excel.Range
        Dim rTemp1 As Excel.Range
        Dim rTemp2 As Excel.Range
        Dim rTemp3 As Excel.Range
        Dim sht As Excel.Worksheet
        Dim lUsedRow As Integer
        Dim lUsedColumn As Integer
        Dim lAreaCount As Integer
        Dim strError As String
        Dim intItem As Integer
        Dim xlApp As Excel.Application

        Dim rUnion As Excel.Range
        Dim rTemp0 As Excel.Range
        Dim lRow As Integer
        Dim lColumn As Integer
        Dim lEndRow As Integer
        Dim rResult As Excel.Range = Nothing

        rUnion = Nothing
        rTemp0 = Nothing
        Try
            ' Either input missing gives Nothing instead of an exception.
            If a Is Nothing OrElse b Is Nothing Then
                Return Nothing
            End If

            ' Both parents are read late-bound through CallByName for the property named by
            ' LookupString(43420), and any difference ends with Nothing.
            If CallByName(a.Parent, CStr(LookupString(43420)), CallType.Get) <> CallByName(b.Parent, CStr(LookupString(43420)), CallType.Get) Then
                Return Nothing
            End If

            ' Identical A1 addresses return Nothing at once, although subtracting would leave
            ' nothing anyway.
            If a.Address(, , Excel.XlReferenceStyle.xlA1) = b.Address(, , Excel.XlReferenceStyle.xlA1) Then
                Return Nothing
            End If

            sht = b.Parent
            xlApp = ExcelHost.ApplicationState.ExcelApp

            If b Is Nothing Then
                If a Is Nothing Then
                    Return Nothing
                Else
                    Return a
                End If
            End If

            ' These bound the bands after each area and are taken from the sheet's full Cells, not
            ' a used range.
            lUsedRow = GetRangeCount(sht.Cells.Rows)
            lUsedColumn = sht.Cells.Columns.Count
            lAreaCount = b.Areas.Count

            For intItem = 1 To lAreaCount
                ' The end index is the start plus the size minus one, so an area starting at 3
                ' with 4 rows ends at 3 + 4 - 1 = 6.
                lEndRow = CInt(GetRangeCount(b.Areas(intItem).Rows) + CallByName(b.Areas(intItem).Cells(1), CStr(LookupString(43576)), CallType.Get) - 1)
                Dim lEndColumn As Integer = CInt(b.Areas(intItem).Columns.Count + CallByName(b.Areas(intItem).Cells(1), CStr(LookupString(8936)), CallType.Get) - 1)

                ' These are cleared for every area so that bands from the previous area never
                ' enter this union.
                rUnion = Nothing
                rTemp = Nothing
                rTemp1 = Nothing
                rTemp2 = Nothing
                rTemp3 = Nothing

                lRow = CInt(CallByName(b.Areas(intItem).Cells(1), CStr(LookupString(43576)), CallType.Get))
                ' This is the band before the area, rows 1 to 2 in the example, and it is skipped
                ' when the area starts at row 1.
                If lRow > 1 Then
                    rTemp = sht.Rows(CStr(LookupString(56386)) & CStr(lRow - 1))
                End If
                lRow = lEndRow
                ' This is the band after the area, rows 7 to lUsedRow in the example, and it is
                ' omitted when the area reaches the last row.
                If lRow < lUsedRow Then
                    rTemp1 = sht.Rows(CStr(lRow + 1) & CStr(LookupString(8952)) & CStr(lUsedRow))
                End If

                lColumn = CInt(CallByName(b.Areas(intItem).Cells(1), CStr(LookupString(8936)), CallType.Get))
                ' Columns use the same rule, turning cells in row 1 into whole columns.
                If lColumn > 1 Then
                    rTemp2 = sht.Range(sht.Cells(1, 1), sht.Cells(1, lColumn - 1)).EntireColumn
                End If
                lColumn = lEndColumn
                If lColumn < lUsedColumn Then
                    rTemp3 = sht.Range(sht.Cells(1, lColumn + 1), sht.Cells(1, lUsedColumn)).EntireColumn
                End If

                ' Only non-Nothing bands are passed to Union, and the first one found seeds
                ' rUnion.
                If rTemp IsNot Nothing Then
                    rUnion = rTemp
                End If
                If rTemp1 IsNot Nothing Then
                    If rUnion Is Nothing Then
                        rUnion = rTemp1
                    Else
                        rUnion = xlApp.Union(rUnion, rTemp1)
                    End If
                End If
                If rTemp2 IsNot Nothing Then
                    If rUnion Is Nothing Then
                        rUnion = rTemp2
                    Else
                        rUnion = xlApp.Union(rUnion, rTemp2)
                    End If
                End If
                If rTemp3 IsNot Nothing Then
                    If rUnion Is Nothing Then
                        rUnion = rTemp3
                    Else
                        rUnion = xlApp.Union(rUnion, rTemp3)
                    End If
                End If

                ' An area covering the whole sheet leaves rUnion as Nothing, so it does not narrow
                ' rTemp0.
                If rUnion IsNot Nothing Then
                    If rTemp0 Is Nothing Then
                        rTemp0 = rUnion
                    Else
                        ' Intersecting complements keeps only cells outside every area so far, and
                        ' a Nothing from CollectUniqueAreas returns Nothing.
                        rTemp0 = xlApp.Intersect(rTemp0, rUnion)
                        rTemp0 = CollectUniqueAreas(rTemp0)
                        If rTemp0 Is Nothing Then Return Nothing
                    End If
                End If
            Next

            If rTemp0 IsNot Nothing Then
                If a IsNot Nothing Then
                    ' The final intersection keeps the cells of a that lie outside b. Intersect
                    ' gives Nothing if they share no cells.
                    rResult = xlApp.Intersect(a, rTemp0)
                End If
            End If
            xlApp = Nothing
        Catch ex As Exception
            ' Application settings are put back to their interactive defaults whatever state the
            ' failure left them in.
            ExcelHost.ApplicationState.ExcelApp.Calculation = Excel.XlCalculation.xlCalculationAutomatic
            ExcelHost.ApplicationState.ExcelApp.Cursor = Excel.XlMousePointer.xlDefault
            ExcelHost.ApplicationState.ExcelApp.ScreenUpdating = True
            ExcelHost.ApplicationState.ExcelApp.DisplayAlerts = True
            strError = ""
            ' On a WPS host, error 99 adds extra looked-up text to the message.
            If AddinGlobals.IsWpsHost Then
                If Err.Number = 99 Then
                    strError = CStr(LookupString(56394))
                End If
            End If
            If Err.Number <> 0 Then
                ' Error -2147417846 shows no message, while every other nonzero error shows its
                ' number and description.
                If Err.Number <> -2147417846 Then
                    MsgBox(CStr(LookupString(28456)) & CStr(Err.Number) & CStr(LookupString(28472)) & Err.Description & strError, MsgBoxStyle.OkOnly)
                End If
            End If
        End Try

        ' After a caught exception this is whatever was set before the failure, normally Nothing.
        Return rResult
    End Function

End Module
End Namespace
