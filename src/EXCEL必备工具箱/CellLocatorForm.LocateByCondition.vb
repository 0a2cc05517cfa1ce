' Selects every cell on the active sheet whose value meets the condition typed on the form. The
' search area comes from the range combo boxes, and the text box holds the criterion. Each
' matching cell can be widened to its whole row or column. It can also be swapped for the other
' cells of the bounded area that contains it, along the chosen direction. Matches are joined with
' Union and selected in one step at the end. If nothing matched, a message is shown instead.
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.IO.Path
Imports System.Runtime

Namespace EXCEL必备工具箱
Partial Public Class CellLocatorForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no parameters. All input is read from the form's controls, and the result is the Excel
    ''' selection itself.
    ''' </summary>
    Private Sub 按条件定位()
        Try

            '选择范围
            Dim rng As Range
            rng = Nothing
            Dim sht As Worksheet
            '判断是否有工作簿
            If GetWorkbookCount(ExcelExport.AddinGlobals.ExcelApp.Workbooks) = 0 Then
                Exit Sub
            Else
                sht = ExcelExport.AddinGlobals.ExcelApp.ActiveSheet
            End If

            Dim str1 As String = Text1.Text
            ' An empty criterion returns focus to the text box so the user can fill it in.
            If str1 = "" Then
                Text1.Focus()
                Exit Sub
            End If

            ' Stops when the used range's relative address (no $ signs) equals the stored string
            ' at that index.
            If sht.UsedRange.Address(False, False) = ResourceStrings.StringTable.GetString(17648) Then
                Exit Sub
            End If

            '选择范围
            If QyCombo.Text = ResourceStrings.StringTable.GetString(16058) Then
                rng = sht.UsedRange
            End If
            If GetRegionCombo(Me).Text = ResourceStrings.StringTable.GetString(537202) Then
                ' Intersecting with the visible cells keeps the search inside the used range and
                ' leaves out hidden rows and columns.
                rng = ExcelExport.AddinGlobals.ExcelApp.Intersect(sht.UsedRange, ExcelExport.AddinGlobals.ExcelApp.Cells.SpecialCells(XlCellType.xlCellTypeVisible))
            End If
            If GetRegionCombo(Me).Text = ResourceStrings.StringTable.GetString(537214) Then
                ' The selection is used only when its TypeName equals the text at that index.
                ' Anything else shows a notice and ends the search.
                If TypeName(ExcelExport.AddinGlobals.ExcelApp.Selection) = CStr(GetText(8906)) Then
                    rng = ExcelExport.AddinGlobals.ExcelApp.Selection
                Else
                    MsgBox(ResourceStrings.StringTable.GetString(448168), MsgBoxStyle.Information, "提示")
                    Exit Sub
                End If
            End If

            ' This one test picks text or numeric comparison for the whole loop. For example, "12"
            ' compares as a Double, while "a*" is handled as text.
            Dim notNumber As Boolean = Not IsNumeric(str1)
            Dim v1 As Object = Nothing
            Dim chazhao As Boolean = False '用于判断值是否找到
            Dim w1 As String = StatisticsCombo.Text
            Dim myr As Range = Nothing

            If notNumber Then
                ' Ordering operators are rejected for text criteria because the text branch
                ' handles only =, <> and 包含.
                If w1 = "<" Or w1 = ">" Or w1 = ">=" Or w1 = "<=" Then
                    MsgBox(ResourceStrings.StringTable.GetString(538324))
                    Exit Sub
                End If
            End If

            Dim extendChecked As Boolean = ExtendCheck.Checked
            Dim wholeLine As Boolean = GetStatisticsRangeOne(Me).Checked
            Dim splitMerged As Boolean = GetStatisticsRangeTwo(Me).Checked
            Dim unitChecked As Boolean = GetStatisticsUnit(Me).Checked
            ' Index 0 of ModeCombo means row mode; any other index works by column.
            Dim byRow As Boolean = CBool(IIf(ModeCombo.SelectedIndex = 0, True, False))
            Dim cells1 As New List(Of Validation.ExcelHelper.AreaBounds)
            Dim rngArea As Range

            ' Area bounds are gathered once, before the loop, and only when both extension and
            ' splitting are on. They come from the selection if it passes the type check,
            ' otherwise from all sheet cells. Otherwise cells1 stays empty.
            If extendChecked Then
                If splitMerged Then
                    If TypeName(ExcelExport.AddinGlobals.ExcelApp.Selection) = CStr(GetText(8906)) Then
                        rngArea = ExcelExport.AddinGlobals.ExcelApp.Selection
                        cells1 = Validation.ExcelHelper.GetAreaBounds(rngArea)
                    Else
                        rngArea = sht.Cells
                        cells1 = Validation.ExcelHelper.GetAreaBounds(rngArea)
                    End If
                End If
            End If

            For Each cell As Range In rng
                v1 = cell.Value
                ' The flag is reset for each cell so an earlier match does not carry over.
                chazhao = False
                ' Cells with no value are skipped, and so are values that IsWorkbookValid accepts.
                If IsNothing(v1) Then Continue For
                If IsWorkbookValid(v1) Then Continue For

                If notNumber Then
                    Select Case w1
                        Case "="
                            ' Like treats the criterion as a pattern, so "A*" matches "Apple" and
                            ' <> keeps the cells that do not fit it.
                            If CStr(v1) Like str1 Then chazhao = True
                        Case "<>"
                            If Not (CStr(v1) Like str1) Then chazhao = True
                        Case "包含"
                            If CStr(v1).Contains(str1) Then chazhao = True
                    End Select
                Else
                    ' A non-numeric cell never matches a numeric criterion, not even with 包含.
                    If IsNumeric(v1) Then
                        Select Case w1
                            Case "="
                                If CDbl(v1) = CDbl(str1) Then chazhao = True
                            Case "<"
                                If CDbl(v1) < CDbl(str1) Then chazhao = True
                            Case ">"
                                If CDbl(v1) > CDbl(str1) Then chazhao = True
                            Case "<="
                                If CDbl(v1) <= CDbl(str1) Then chazhao = True
                            Case ">="
                                If CDbl(v1) >= CDbl(str1) Then chazhao = True
                            Case "<>"
                                If CDbl(v1) <> CDbl(str1) Then chazhao = True
                            Case "包含"
                                If CStr(v1).Contains(str1) Then chazhao = True
                        End Select
                    End If
                End If

                If Not chazhao Then Continue For

                If extendChecked Then
                    If byRow Then
                        ' Whole-row mode swaps the matched cell for its full row before the area
                        ' lookup below.
                        If wholeLine Then cell = cell.EntireRow
                        If splitMerged Then
                            Dim r1 As Integer = GetRangeRow(cell)
                            Dim c1 As Integer = cell.Column
                            ' The first area that contains the row and column wins; Exit For stops
                            ' the search there.
                            For Each area As Validation.ExcelHelper.AreaBounds In cells1
                                If r1 >= area.FirstRow AndAlso r1 <= area.LastRow AndAlso c1 >= area.FirstColumn AndAlso c1 <= area.LastColumn Then
                                    ' With unitChecked, the whole width of the area on that row is
                                    ' taken. Otherwise the matched cell itself is left out. For an
                                    ' area spanning columns 2 to 5 with a match in column 3, the
                                    ' union is column 2 plus columns 4 to 5 on that row.
                                    If unitChecked Then
                                        cell = sht.Range(sht.Cells(r1, area.FirstColumn), sht.Cells(r1, area.LastColumn))
                                    ElseIf area.FirstColumn = area.LastColumn Then
                                        cell = Nothing
                                    ElseIf c1 = area.FirstColumn Then
                                        cell = sht.Range(sht.Cells(r1, area.FirstColumn + 1), sht.Cells(r1, area.LastColumn))
                                    ElseIf c1 = area.LastColumn Then
                                        cell = sht.Range(sht.Cells(r1, area.FirstColumn), sht.Cells(r1, area.LastColumn - 1))
                                    Else
                                        Dim part1 As Range = sht.Range(sht.Cells(r1, area.FirstColumn), sht.Cells(r1, c1 - 1))
                                        Dim part2 As Range = sht.Range(sht.Cells(r1, c1 + 1), sht.Cells(r1, area.LastColumn))
                                        cell = ExcelExport.AddinGlobals.ExcelApp.Union(part1, part2)
                                    End If
                                    Exit For
                                End If
                            Next
                        End If
                    End If

                    ' Column mode mirrors row mode but works down the area's rows in column c2.
                    ' For an area spanning rows 10 to 12 with a match in row 10, the result is
                    ' rows 11 to 12.
                    If Not byRow Then
                        If wholeLine Then cell = cell.EntireColumn
                        If splitMerged Then
                            Dim r2 As Integer = GetRangeRow(cell)
                            Dim c2 As Integer = cell.Column
                            For Each area2 As Validation.ExcelHelper.AreaBounds In cells1
                                If r2 >= area2.FirstRow AndAlso r2 <= area2.LastRow AndAlso c2 >= area2.FirstColumn AndAlso c2 <= area2.LastColumn Then
                                    If unitChecked Then
                                        cell = sht.Range(sht.Cells(area2.FirstRow, c2), sht.Cells(area2.LastRow, c2))
                                    ElseIf area2.FirstRow = area2.LastRow Then
                                        cell = Nothing
                                    ElseIf r2 = area2.FirstRow Then
                                        cell = sht.Range(sht.Cells(area2.FirstRow + 1, c2), sht.Cells(area2.LastRow, c2))
                                    ElseIf r2 = area2.LastRow Then
                                        cell = sht.Range(sht.Cells(area2.FirstRow, c2), sht.Cells(area2.LastRow - 1, c2))
                                    Else
                                        Dim part3 As Range = sht.Range(sht.Cells(area2.FirstRow, c2), sht.Cells(r2 - 1, c2))
                                        Dim part4 As Range = sht.Range(sht.Cells(r2 + 1, c2), sht.Cells(area2.LastRow, c2))
                                        cell = ExcelExport.AddinGlobals.ExcelApp.Union(part3, part4)
                                    End If
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                End If

                ' A single-width area sets cell to Nothing, so that match adds nothing to the
                ' result.
                If Not IsNothing(cell) Then
                    If IsNothing(myr) Then
                        myr = cell
                    Else
                        ' The first match starts the result, and later ones are joined to it with
                        ' Union.
                        myr = ExcelExport.AddinGlobals.ExcelApp.Union(myr, cell)
                    End If
                End If
            Next

            If Not IsNothing(myr) Then
                myr.Select()
            End If
            ' The no-match message is built from two texts with the chosen range name between
            ' them.
            If IsNothing(myr) Then
                MsgBox(CStr(GetText(42350)) & GetRegionCombo(Me).Text & CStr(GetText(538362)), MsgBoxStyle.Information, "提示")
            End If

        Catch ex As Exception
            ' Any exception goes to the shared error reporter. Because selecting happens only at
            ' the end, a failure mid-loop selects nothing.
            ExcelExport.AddinGlobals.ReportError()
        End Try


    End Sub

End Class

End Namespace
