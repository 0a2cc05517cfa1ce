' Splits merged cells on the active sheet that straddle a horizontal page break into two merged
' blocks, one above and one below the break, and restores each block's value and edge borders. It
' first switches to page break preview and reads the break locations. It then scans the row just
' above each break across the used columns and records every merged area that continues into the
' break row, along with that row. After returning to normal view, it handles each recorded area in
' turn: it saves the area's edge borders and value, unmerges it, merges the upper and lower parts
' separately, and reapplies the saved borders and value to both.
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Public Class ExcelBorderForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 跨分页符的合并单元格在分页处拆分为上下两个合并区域,并还原内容和边框
    ''' </summary>
    Private Sub FormatPageBreakBorders()
        Try
            Dim ws As Excel.Worksheet = ExcelExport.AddinGlobals.ExcelApp.ActiveSheet
            With ws
                ' Sheets with no horizontal breaks, or with protected contents, are left
                ' untouched.
                If .HPageBreaks.Count = 0 Then Exit Sub
                If ws.ProtectContents Then Exit Sub
                ' scolumn and ecolumn come from CallByName on the first and last cells of the used
                ' range's first row, using a property name taken from the string table. They bound
                ' the column scan below.
                Dim scolumn As Integer = CInt(CallByName(.UsedRange.Cells(1), ResourceStrings.StringTable.GetString(8954), CallType.Get))
                Dim ecolumn As Integer = CInt(CallByName(.UsedRange.Cells(1, .UsedRange.Columns.Count), ResourceStrings.StringTable.GetString(8954), CallType.Get))
                ' Keys are the A1 addresses of merge areas and values are break rows. An area met
                ' in several columns or under several breaks is therefore recorded once, with the
                ' first break that cuts it.
                Dim dicname As New Dictionary(Of String, Integer)
                Dim rng As Excel.Range = Nothing
                Dim trng As Excel.Range = Nothing    '合并区域
                Dim ttxt As String = ""
                Dim srow As Integer = 0
                ' HPageBreaks lists automatic breaks reliably only in page break preview.
                ExcelExport.AddinGlobals.ExcelApp.ActiveWindow.View = Excel.XlWindowView.xlPageBreakPreview
                ' This inner Try swallows any failure while reading breaks, so the view is still
                ' switched back to normal afterwards.
                Try
                    For Each hpb As Excel.HPageBreak In .HPageBreaks
                        ' Location.Row is the first row after the break, so srow - 1 is the last
                        ' row before it.
                        srow = hpb.Location.Row
                        For i As Integer = scolumn To ecolumn
                            rng = .Cells(srow - 1, i)
                            If rng.MergeCells Then
                                trng = rng.MergeArea
                                ttxt = trng.Address(, , Excel.XlReferenceStyle.xlA1)
                                If Not dicname.Keys.Contains(ttxt) Then
                                    '合并区域跨过分页符时记录区域地址和分页行
                                    If ExcelExport.AddinGlobals.ExcelApp.Intersect(trng, .Cells(srow, i)) IsNot Nothing Then
                                        dicname(ttxt) = srow
                                    End If
                                End If
                            End If
                        Next
                    Next
                Catch ex As Exception
                End Try
                ExcelExport.AddinGlobals.ExcelApp.ActiveWindow.View = Excel.XlWindowView.xlNormalView
                ' If no merged area crosses a break, nothing is changed.
                If dicname.Keys.Count = 0 Then Exit Sub
                Dim X As Integer = 0
                Dim tv As Object = Nothing
                Dim srng As Excel.Range = Nothing
                Dim bds As Integer = 0    '下边框线型
                Dim tps As Integer = 0    '上边框线型
                Dim lfs As Integer = 0    '左边框线型
                Dim rts As Integer = 0    '右边框线型
                Dim bdw As Integer = 0    '下边框粗细
                Dim tpw As Integer = 0    '上边框粗细
                Dim lfw As Integer = 0    '左边框粗细
                Dim rtw As Integer = 0    '右边框粗细
                Dim bsl As Excel.Border = Nothing
                For Each key As String In dicname.Keys
                    rng = .Range(key)
                    '记录原合并区域的边框
                    bsl = rng.Borders(Excel.XlBordersIndex.xlEdgeBottom)
                    ' A DBNull style or weight is saved as 0. Later, 0 means the matching border
                    ' property is left unset.
                    bds = CInt(IIf(IsDBNull(bsl.LineStyle), 0, bsl.LineStyle))
                    bdw = CInt(IIf(IsDBNull(bsl.Weight), 0, bsl.Weight))
                    bsl = rng.Borders(Excel.XlBordersIndex.xlEdgeTop)
                    tps = CInt(IIf(IsDBNull(bsl.LineStyle), 0, bsl.LineStyle))
                    tpw = CInt(IIf(IsDBNull(bsl.Weight), 0, bsl.Weight))
                    bsl = rng.Borders(Excel.XlBordersIndex.xlEdgeLeft)
                    lfs = CInt(IIf(IsDBNull(bsl.LineStyle), 0, bsl.LineStyle))
                    lfw = CInt(IIf(IsDBNull(bsl.Weight), 0, bsl.Weight))
                    bsl = rng.Borders(Excel.XlBordersIndex.xlEdgeRight)
                    rts = CInt(IIf(IsDBNull(bsl.LineStyle), 0, bsl.LineStyle))
                    rtw = CInt(IIf(IsDBNull(bsl.Weight), 0, bsl.Weight))
                    X = dicname(key)
                    ' The value is captured before UnMerge so it can be written back into both new
                    ' blocks.
                    tv = rng.Value
                    rng.UnMerge()
                    '分页符上方的部分
                    srng = .Range(rng.Cells(1), .Cells(X - 1, CallByName(rng.Cells(1, rng.Columns.Count), ResourceStrings.StringTable.GetString(17022), CallType.Get)))
                    srng.Merge()
                    bsl = srng.Borders(Excel.XlBordersIndex.xlEdgeTop)
                    If tps <> 0 Then bsl.LineStyle = tps
                    If tpw <> 0 Then bsl.Weight = tpw
                    bsl = srng.Borders(Excel.XlBordersIndex.xlEdgeBottom)
                    If bds <> 0 Then bsl.LineStyle = bds
                    If bdw <> 0 Then bsl.Weight = bdw
                    ' Inside horizontal lines receive the saved bottom style and weight.
                    bsl = srng.Borders(Excel.XlBordersIndex.xlInsideHorizontal)
                    If bds <> 0 Then bsl.LineStyle = bds
                    If bdw <> 0 Then bsl.Weight = bdw
                    bsl = srng.Borders(Excel.XlBordersIndex.xlEdgeLeft)
                    If lfs <> 0 Then bsl.LineStyle = lfs
                    If lfw <> 0 Then bsl.Weight = lfw
                    bsl = srng.Borders(Excel.XlBordersIndex.xlEdgeRight)
                    If rts <> 0 Then bsl.LineStyle = rts
                    If rtw <> 0 Then bsl.Weight = rtw
                    ' When the captured value is Nothing, the new block keeps whatever the unmerge
                    ' left.
                    If tv IsNot Nothing Then    '内容不为空时赋值
                        srng.Value = tv
                    End If
                    '分页符下方的部分
                    srng = .Range(.Cells(X, CallByName(rng.Cells(1), ResourceStrings.StringTable.GetString(17022), CallType.Get)), rng.Cells(rng.Rows.Count, rng.Columns.Count))
                    srng.Merge()
                    bsl = srng.Borders(Excel.XlBordersIndex.xlEdgeBottom)
                    If bds <> 0 Then bsl.LineStyle = bds
                    If bdw <> 0 Then bsl.Weight = bdw
                    bsl = srng.Borders(Excel.XlBordersIndex.xlInsideHorizontal)
                    If bds <> 0 Then bsl.LineStyle = bds
                    If bdw <> 0 Then bsl.Weight = bdw
                    bsl = srng.Borders(Excel.XlBordersIndex.xlEdgeLeft)
                    If lfs <> 0 Then bsl.LineStyle = lfs
                    If lfw <> 0 Then bsl.Weight = lfw
                    bsl = srng.Borders(Excel.XlBordersIndex.xlEdgeRight)
                    If rts <> 0 Then bsl.LineStyle = rts
                    If rtw <> 0 Then bsl.Weight = rtw
                    If tv IsNot Nothing Then
                        srng.Value = tv
                    End If
                Next
            End With
        Catch ex As Exception
            ' Any failure outside the inner Try is passed to the add-in's shared error reporter.
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

End Class
End Namespace
