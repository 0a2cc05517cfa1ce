' Computes the cells of one worksheet range that lie outside another range. For each area of
' range2, it builds that area's complement from whole rows above and below it and whole columns to
' its left and right. It intersects those complements across all areas, which leaves the cells
' outside every area, and then intersects the result with range1. Errors are handled here: host
' settings are restored, a message may be shown, and the function returns instead of throwing.
Imports ExcelExport
Imports Excel = Microsoft.Office.Interop.Excel

Namespace Validation

    Partial Module ExcelHelper

        ''' <summary>
        ''' Returns Nothing if either range is missing, if their parents differ in the compared
        ''' property, if both addresses are equal, if no cell of range1 lies outside range2, or if
        ''' an error occurs first.
        ''' </summary>
        Public Function FindDifferenceRange(ByVal range1 As Excel.Range, ByVal range2 As Excel.Range) As Excel.Range
            Dim areaComplement As Excel.Range
            Dim rowsAbove As Excel.Range
            Dim rowsBelow As Excel.Range
            Dim columnsLeft As Excel.Range
            Dim columnsRight As Excel.Range
            Dim ws As Excel.Worksheet
            Dim columnEdge As Integer
            Dim i As Integer
            Dim totalRows As Integer
            Dim totalColumns As Integer
            Dim lastRow As Integer
            Dim app As Excel.Application
            Dim errorHint As String
            Dim lastColumn As Integer
            Dim rowEdge As Integer

            Dim result As Excel.Range = Nothing
            areaComplement = Nothing
            Dim outside As Excel.Range = Nothing
            ' This flag separates "no area handled yet" from an outside that has already become
            ' Nothing, so a later area cannot reseed it.
            Dim outsideSeeded As Boolean = False

            Try
                If range1 Is Nothing Then
                    Return Nothing
                End If
                If range2 Is Nothing Then
                    Return Nothing
                End If
                If CallByName(range1.Parent, ResourceStrings.StringTable.GetString(43576), CallType.Get) <> CallByName(range2.Parent, ResourceStrings.StringTable.GetString(43576), CallType.Get) Then
                    Return Nothing
                End If
                If range1.Address = range2.Address Then
                    Return Nothing
                End If

                ws = CType(range2.Parent, Excel.Worksheet)
                app = AddinGlobals.ExcelApp
                If range2 Is Nothing Then
                    If range1 Is Nothing Then
                        Return Nothing
                    End If
                    Return range1
                End If

                ' The sheet's row and column counts bound the pieces that extend below and to the
                ' right of an area.
                totalRows = ws.Cells.Rows.Count
                totalColumns = ws.Cells.Columns.Count

                For i = 1 To range2.Areas.Count
                    ' The value read from the area's first cell is used as its top row, so lastRow
                    ' is the bottom row. For B3:D5 this gives 3 + 3 - 1 = 5, and lastColumn works
                    ' the same way, giving 3 + 2 - 1 = 4.
                    lastRow = CInt(range2.Areas(i).Rows.Count + CallByName(range2.Areas(i).Cells(1), ResourceStrings.StringTable.GetString(43732), CallType.Get) - 1)
                    lastColumn = CInt(range2.Areas(i).Columns.Count + CallByName(range2.Areas(i).Cells(1), ResourceStrings.StringTable.GetString(8954), CallType.Get) - 1)

                    ' The pieces are reset for each area so that pieces from a previous area
                    ' cannot be unioned into this one.
                    areaComplement = Nothing
                    rowsAbove = Nothing
                    rowsBelow = Nothing
                    columnsLeft = Nothing
                    columnsRight = Nothing

                    rowEdge = CInt(CallByName(range2.Areas(i).Cells(1), ResourceStrings.StringTable.GetString(43732), CallType.Get))
                    ' An area that starts in row 1 has nothing above it. For B3:D5, rowsAbove
                    ' covers rows 1 to 2.
                    If rowEdge > 1 Then
                        rowsAbove = ws.Rows(ResourceStrings.StringTable.GetString(56528) & (rowEdge - 1))
                    End If
                    rowEdge = lastRow
                    ' For B3:D5, rowsBelow runs from row 6 to the sheet's last row. An area that
                    ' reaches the last row gets no piece below.
                    If rowEdge < totalRows Then
                        rowsBelow = ws.Rows((rowEdge + 1) & ResourceStrings.StringTable.GetString(8970) & totalRows)
                    End If

                    columnEdge = CInt(CallByName(range2.Areas(i).Cells(1), ResourceStrings.StringTable.GetString(8954), CallType.Get))
                    ' The column pieces take EntireColumn of cells in row 1. For B3:D5,
                    ' columnsLeft is column A and columnsRight starts at column E.
                    If columnEdge > 1 Then
                        columnsLeft = ws.Range(ws.Cells(1, 1), ws.Cells(1, columnEdge - 1)).EntireColumn
                    End If
                    columnEdge = lastColumn
                    If columnEdge < totalColumns Then
                        columnsRight = ws.Range(ws.Cells(1, columnEdge + 1), ws.Cells(1, totalColumns)).EntireColumn
                    End If

                    ' The existing pieces are merged into one complement. An area that covers the
                    ' whole sheet produces no pieces, so areaComplement stays Nothing.
                    If rowsAbove IsNot Nothing Then
                        areaComplement = rowsAbove
                    End If
                    If rowsBelow IsNot Nothing Then
                        If areaComplement Is Nothing Then
                            areaComplement = rowsBelow
                        Else
                            areaComplement = app.Union(areaComplement, rowsBelow)
                        End If
                    End If
                    If columnsLeft IsNot Nothing Then
                        If areaComplement Is Nothing Then
                            areaComplement = columnsLeft
                        Else
                            areaComplement = app.Union(areaComplement, columnsLeft)
                        End If
                    End If
                    If columnsRight IsNot Nothing Then
                        If areaComplement Is Nothing Then
                            areaComplement = columnsRight
                        Else
                            areaComplement = app.Union(areaComplement, columnsRight)
                        End If
                    End If

                    ' Intersecting each new complement with the running result keeps only cells
                    ' that lie outside every area handled so far. The result then passes through
                    ' UnionUniqueAreas before the next area is processed.
                    If Not outsideSeeded Then
                        outside = areaComplement
                        outsideSeeded = True
                    ElseIf outside IsNot Nothing AndAlso areaComplement IsNot Nothing Then
                        outside = app.Intersect(outside, areaComplement)
                        outside = UnionUniqueAreas(outside)
                    Else
                        ' If either side is Nothing, nothing can lie outside all areas. Because
                        ' the flag stays set, outside remains Nothing for every later area.
                        outside = Nothing
                    End If
                Next

                If outside IsNot Nothing Then
                    If range1 IsNot Nothing Then
                        ' Cells of range1 that fall in the shared complement are exactly the cells
                        ' of range1 outside range2.
                        result = app.Intersect(range1, outside)
                    End If
                End If
                app = Nothing
            Catch ex As Exception
                ' These settings are restored so that a failure part-way through does not leave
                ' the host with manual calculation, a changed cursor, frozen screen updating or
                ' suppressed alerts.
                AddinGlobals.ExcelApp.Calculation = Excel.XlCalculation.xlCalculationAutomatic
                AddinGlobals.ExcelApp.Cursor = Excel.XlMousePointer.xlDefault
                AddinGlobals.ExcelApp.ScreenUpdating = True
                AddinGlobals.ExcelApp.DisplayAlerts = True
                errorHint = ""
                If AddinGlobals.IsWpsHost AndAlso Err.Number = 99 Then
                    errorHint = ResourceStrings.StringTable.GetString(56536)
                End If
                If Err.Number <> 0 Then
                    ' Error -2147417846 is skipped silently, while any other nonzero error is
                    ' reported with its number, its description and the optional host hint.
                    If Err.Number <> -2147417846 Then
                        MsgBox(ResourceStrings.StringTable.GetString(28612) & Err.Number & ResourceStrings.StringTable.GetString(28628) & Err.Description & errorHint, MsgBoxStyle.OkOnly, Nothing)
                    End If
                End If
            End Try
            ' On error, result is still Nothing unless the final intersection had already been
            ' assigned.
            Return result
        End Function

    End Module

End Namespace
