' Returns the cells of rngObiect that lie outside every area of rngObic. For each area it unions
' the full rows above and below it and the full columns left and right of it, which together cover
' every sheet cell except that area. Intersecting these unions across all areas leaves only the
' cells outside every area, and a last Intersect with rngObiect trims that to the target. Nothing
' is returned when no such cell remains.
Imports Microsoft.Office.Interop.Excel

Namespace ExcelTools
Partial Module ExcelHelpers

    ''' <summary>
    ''' 取区域rngObic各区域四周的整行整列，各区域间求交集后再与区域rngObiect相交
    ''' </summary>
    ''' <param name="rngObiect">要相交的区域对象</param>
    ''' <param name="rngObic">取四周行列的区域对象</param>
    ''' <returns>返回相交后的区域</returns>
    Public Function IntersectAreaEdges(ByVal rngObiect As Range, ByVal rngObic As Range) As Range
        Dim xlApp As Microsoft.Office.Interop.Excel.Application
        Dim wsWorksheet As Microsoft.Office.Interop.Excel.Worksheet
        Dim rngMerge As Range, rngAbove As Range, rngBelow As Range, rngLeft As Range, rngRight As Range, rngResult As Range
        Dim pAreaCount As Integer
        Dim i As Integer
        Dim intMaxRow As Integer, intMaxCol As Integer, intLastRow As Integer, intLastCol As Integer
        Dim intRow As Integer, intCol As Integer

        ' Every early exit returns Nothing, except a missing rngObic, which returns rngObiect.
        IntersectAreaEdges = Nothing

        If rngObic Is Nothing Then
            Return rngObiect
        End If

        '不在同一工作表
        If CallByName(rngObiect.Parent, CStr(GetStringResource(14670)), CallType.Get) <> CallByName(rngObic.Parent, CStr(GetStringResource(14670)), CallType.Get) Then
            Exit Function
        End If

        '区域相同
        If rngObiect.Address = rngObic.Address Then
            Exit Function
        End If

        wsWorksheet = CType(rngObic.Parent, Microsoft.Office.Interop.Excel.Worksheet)
        rngResult = Nothing
        xlApp = ExcelHost.ExcelHost.Application

        If rngObic Is Nothing Then
            If rngObiect Is Nothing Then
                Exit Function
            End If
            Return rngObiect
        End If

        ' These are the sheet's last row and column numbers, the bounds for the below and right
        ' spans.
        intMaxRow = GetRangeCount(wsWorksheet.Cells.Rows)
        intMaxCol = wsWorksheet.Cells.Columns.Count
        pAreaCount = rngObic.Areas.Count

        '循环区域数，取各区域四周的行列
        For i = 1 To pAreaCount
            ' The first cell's value read through resource 14832 is used as the area's first row.
            ' An area starting at row 3 with 3 rows gives 3 + 3 - 1 = 5; the next line does the
            ' same for columns.
            intLastRow = CInt(rngObic.Areas(i).Rows.Count + CallByName(rngObic.Areas(i).Cells(1), CStr(GetStringResource(14832)), CallType.Get) - 1)
            intLastCol = CInt(rngObic.Areas(i).Columns.Count + CallByName(rngObic.Areas(i).Cells(1), CStr(GetStringResource(28090)), CallType.Get) - 1)
            ' These are reset for each area, so a side that is absent for this area does not keep
            ' the previous area's range.
            rngMerge = Nothing
            rngAbove = Nothing
            rngBelow = Nothing
            rngLeft = Nothing
            rngRight = Nothing

            '取指定区域上面
            intRow = CInt(CallByName(rngObic.Areas(i).Cells(1), CStr(GetStringResource(14832)), CallType.Get))
            ' An area starting in row 1 has no rows above it.
            If intRow > 1 Then
                rngAbove = CType(wsWorksheet.Rows(CStr(GetStringResource(28272)) & CStr(intRow - 1)), Range)
            End If

            '取指定区域下面
            intRow = intLastRow
            If intRow < intMaxRow Then
                ' This spans from the row after the area down to intMaxRow.
                rngBelow = CType(wsWorksheet.Rows(CStr(intRow + 1) & CStr(GetStringResource(14842)) & CStr(intMaxRow)), Range)
            End If

            '取指定区域左面
            intCol = CInt(CallByName(rngObic.Areas(i).Cells(1), CStr(GetStringResource(28090)), CallType.Get))
            If intCol > 1 Then
                ' Cells in row 1 mark the column span, and EntireColumn widens it to full columns.
                rngLeft = wsWorksheet.Range(wsWorksheet.Cells(1, 1), wsWorksheet.Cells(1, intCol - 1)).EntireColumn
            End If

            '取指定区域右面
            intCol = intLastCol
            If intCol < intMaxCol Then
                rngRight = wsWorksheet.Range(wsWorksheet.Cells(1, intCol + 1), wsWorksheet.Cells(1, intMaxCol)).EntireColumn
            End If

            '合并区域
            If rngAbove IsNot Nothing Then
                rngMerge = rngAbove
            End If
            If rngBelow IsNot Nothing Then
                If rngMerge Is Nothing Then
                    rngMerge = rngBelow
                Else
                    rngMerge = xlApp.Union(rngMerge, rngBelow)
                End If
            End If
            If rngLeft IsNot Nothing Then
                If rngMerge Is Nothing Then
                    rngMerge = rngLeft
                Else
                    rngMerge = xlApp.Union(rngMerge, rngLeft)
                End If
            End If
            If rngRight IsNot Nothing Then
                If rngMerge Is Nothing Then
                    rngMerge = rngRight
                Else
                    rngMerge = xlApp.Union(rngMerge, rngRight)
                End If
            End If

            '各区域求交集
            If rngMerge IsNot Nothing Then
                If rngResult IsNot Nothing Then
                    rngResult = xlApp.Intersect(rngResult, rngMerge)
                    ' An empty intersection means no cell lies outside all areas so far, so the
                    ' function ends and returns Nothing.
                    If rngResult Is Nothing Then
                        Exit Function
                    End If
                Else
                    rngResult = rngMerge
                End If
            End If
        Next

        If rngResult IsNot Nothing Then
            If rngObiect IsNot Nothing Then
                ' If rngResult is still Nothing, the return value stays Nothing from the start.
                IntersectAreaEdges = xlApp.Intersect(rngObiect, rngResult)
            End If
        End If
        xlApp = Nothing
    End Function

End Module
End Namespace
