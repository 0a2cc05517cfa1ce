' Splits merged cells that straddle a horizontal page break into two merged blocks, one ending on
' the last row before the break and one starting on the break row, so each printed page holds its
' own copy of the value. FormatWorksheetBorders finds the breaks on the active sheet and collects
' each affected merge area with its break row. When KY_R2 is checked, only parts of the selection
' inside the used range count. It then rebuilds each area, reapplying the outer border styles it
' read beforehand.
Imports ExcelExport
Imports SheetExport
Imports Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class MergeCellsForm
        Inherits System.Windows.Forms.Form

        Private Sub FormatWorksheetBorders()
            Try
                If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then Exit Sub
                Dim sheet As Worksheet = CType(AddinGlobals.ExcelApp.ActiveSheet, Worksheet)
                Dim selectedOnly As Boolean = KY_R2.Checked
                Dim breakCount As Integer = 0
                Dim ws As Worksheet = sheet
                If selectedOnly Then
                    If TypeName(AddinGlobals.ExcelApp.Selection) <> "" Then
                        MsgBox("", MsgBoxStyle.Information, "")
                    End If
                End If

                ' Reading HPageBreaks can throw. The fallback switches the window to page break
                ' preview, counts the breaks there, then restores the previous view with screen
                ' updating off. If the window is already in that view, the count stays 0.
                Try
                    breakCount = ws.HPageBreaks.Count
                Catch ex As Exception
                    Try
                        Dim oldView As XlWindowView = AddinGlobals.ExcelApp.ActiveWindow.View
                        AddinGlobals.ExcelApp.ScreenUpdating = False
                        If oldView <> XlWindowView.xlPageBreakPreview Then
                            AddinGlobals.ExcelApp.ActiveWindow.View = XlWindowView.xlPageBreakPreview
                            breakCount = ws.HPageBreaks.Count
                            AddinGlobals.ExcelApp.ActiveWindow.View = oldView
                        End If
                        AddinGlobals.ExcelApp.ScreenUpdating = True
                    Catch ex2 As Exception
                        AddinGlobals.ExcelApp.ScreenUpdating = True
                    End Try
                End Try

                ' With no page breaks, or a protected sheet, there is nothing to split, so the
                ' routine stops before any change.
                If breakCount = 0 Then
                    MsgBox("", MsgBoxStyle.Information, "")
                    Exit Sub
                End If
                If sheet.ProtectContents Then
                    MsgBox("", MsgBoxStyle.Information, "")
                    Exit Sub
                End If

                Dim found As Boolean = True
                Dim areas As New List(Of QYpos)
                Dim pos As New QYpos
                ' Each area of the selection, clipped to the used range, is reduced to its corner
                ' row and column numbers, for example B3:D10 gives Left 2, Top 3, Right 4, Bottom
                ' 10.
                If selectedOnly Then
                    Dim sel As Range = CType(AddinGlobals.ExcelApp.Selection, Range)
                    sel = AddinGlobals.ExcelApp.Intersect(sel, ws.UsedRange)
                    If sel Is Nothing Then Exit Sub
                    For Each area As Range In sel.Areas
                        pos = New QYpos
                        pos.Left = CInt(area.Cells(1).Column)
                        pos.Top = CInt(area.Cells(1).Row)
                        pos.Right = CInt(area.Cells(1, area.Columns.Count).Column)
                        pos.Bottom = CInt(area.Cells(area.Rows.Count, 1).Row)
                        areas.Add(pos)
                    Next
                End If

                ' Only columns within the used range are scanned along each break row.
                Dim firstCol As Integer = CInt(ws.UsedRange.Cells(1).Column)
                Dim lastCol As Integer = CInt(ws.UsedRange.Cells(1, ws.UsedRange.Columns.Count).Column)
                Dim merged As New Dictionary(Of String, Integer)
                Dim cell As Range = Nothing
                Dim mergeArea As Range = Nothing
                Dim address As String = ""
                Dim breakRow As Integer = 0
                ' Location.Row is the first row of the new page, so breakRow - 1 is the last row
                ' of the page above.
                For Each pageBreak As HPageBreak In ws.HPageBreaks
                    breakRow = pageBreak.Location.Row
                    If selectedOnly Then
                        found = False
                        For Each pos In areas
                            ' An area counts only if it covers both the row above the break and
                            ' the break row. With a break at row 21, rows 15 to 30 qualify, but
                            ' rows 21 to 30 do not, since Top 21 is greater than 20.
                            If pos.Top <= breakRow - 1 AndAlso pos.Bottom >= breakRow Then
                                found = True
                                Exit For
                            End If
                        Next
                        If Not found Then Continue For
                    End If
                    For col As Integer = firstCol To lastCol
                        If selectedOnly Then
                            found = False
                            For Each pos In areas
                                If pos.Left <= col AndAlso pos.Right >= col Then
                                    found = True
                                    Exit For
                                End If
                            Next
                            If Not found Then Continue For
                        End If
                        ' A merge area crosses the break when it contains the cell just above it
                        ' and also intersects the cell at the break row in the same column.
                        cell = CType(ws.Cells(breakRow - 1, col), Range)
                        If CBool(cell.MergeCells) Then
                            mergeArea = cell.MergeArea
                            address = mergeArea.Address
                            ' Keys are merge-area addresses, so an area seen from several columns
                            ' is stored once. If an area spans two breaks, only the first break
                            ' reached is kept, and it is split once.
                            If Not merged.Keys.Contains(address) Then
                                If AddinGlobals.ExcelApp.Intersect(mergeArea, CType(ws.Cells(breakRow, col), Range)) IsNot Nothing Then
                                    merged(address) = breakRow
                                End If
                            End If
                        End If
                    Next
                Next

                ' No merged area crosses a break in the scanned range, so only a message is shown.
                If merged.Keys.Count = 0 Then
                    MsgBox(IIf(selectedOnly, "", "") & "", MsgBoxStyle.Information, "")
                    Exit Sub
                End If

                Dim lastRow As Integer = 0
                Dim cellValue As Object = Nothing
                Dim target As Range = Nothing
                AddinGlobals.ExcelApp.ScreenUpdating = False
                ' The used range is handed to ExcelSheetExporter.BackupRange before any cell is
                ' unmerged or rewritten.
                ExcelSheetExporter.BackupRange(sheet.UsedRange, 0)
                Dim bottomStyle As Integer = 0
                Dim topStyle As Integer = 0
                Dim leftStyle As Integer = 0
                Dim rightStyle As Integer = 0
                Dim bottomWeight As Integer = 0
                Dim topWeight As Integer = 0
                Dim leftWeight As Integer = 0
                Dim rightWeight As Integer = 0
                Dim edge As Border = Nothing
                For Each key As String In merged.Keys
                    cell = ws.Range(key)
                    edge = cell.Borders(XlBordersIndex.xlEdgeBottom)
                    ' A border property read as DBNull is mapped to 0. A value of 0 later means
                    ' that edge or weight is left untouched.
                    bottomStyle = CInt(IIf(IsDBNull(edge.LineStyle), 0, edge.LineStyle))
                    bottomWeight = CInt(IIf(IsDBNull(edge.Weight), 0, edge.Weight))
                    edge = cell.Borders(XlBordersIndex.xlEdgeTop)
                    topStyle = CInt(IIf(IsDBNull(edge.LineStyle), 0, edge.LineStyle))
                    topWeight = CInt(IIf(IsDBNull(edge.Weight), 0, edge.Weight))
                    edge = cell.Borders(XlBordersIndex.xlEdgeLeft)
                    leftStyle = CInt(IIf(IsDBNull(edge.LineStyle), 0, edge.LineStyle))
                    leftWeight = CInt(IIf(IsDBNull(edge.Weight), 0, edge.Weight))
                    edge = cell.Borders(XlBordersIndex.xlEdgeRight)
                    rightStyle = CInt(IIf(IsDBNull(edge.LineStyle), 0, edge.LineStyle))
                    rightWeight = CInt(IIf(IsDBNull(edge.Weight), 0, edge.Weight))
                    lastRow = merged(key)
                    ' The value is read before UnMerge, since only the top-left cell keeps it
                    ' afterwards.
                    cellValue = cell.Value
                    cell.UnMerge()

                    ' The upper block runs from the area's first cell to row lastRow - 1 in its
                    ' last column. For A15:C30 with a break at row 21, this gives A15:C20.
                    target = ws.Range(cell.Cells(1), ws.Cells(lastRow - 1, cell.Cells(1, cell.Columns.Count).Column))
                    target.Merge()
                    edge = target.Borders(XlBordersIndex.xlEdgeTop)
                    If topStyle <> 0 Then edge.LineStyle = topStyle
                    If topWeight <> 0 Then edge.Weight = topWeight
                    edge = target.Borders(XlBordersIndex.xlEdgeBottom)
                    If bottomStyle <> 0 Then edge.LineStyle = bottomStyle
                    If bottomWeight <> 0 Then edge.Weight = bottomWeight
                    ' Inner horizontal lines take the style of the original bottom edge.
                    edge = target.Borders(XlBordersIndex.xlInsideHorizontal)
                    If bottomStyle <> 0 Then edge.LineStyle = bottomStyle
                    If bottomWeight <> 0 Then edge.Weight = bottomWeight
                    edge = target.Borders(XlBordersIndex.xlEdgeLeft)
                    If leftStyle <> 0 Then edge.LineStyle = leftStyle
                    If leftWeight <> 0 Then edge.Weight = leftWeight
                    edge = target.Borders(XlBordersIndex.xlEdgeRight)
                    If rightStyle <> 0 Then edge.LineStyle = rightStyle
                    If rightWeight <> 0 Then edge.Weight = rightWeight
                    ' The saved value is written into both blocks, so it appears on each page.
                    If cellValue IsNot Nothing Then target.Value = cellValue

                    ' The lower block runs from the break row in the first column to the original
                    ' bottom-right cell, giving A21:C30 in the example. No top edge is set on it.
                    target = ws.Range(ws.Cells(lastRow, cell.Cells(1).Column), cell.Cells(cell.Rows.Count, cell.Columns.Count))
                    target.Merge()
                    edge = target.Borders(XlBordersIndex.xlEdgeBottom)
                    If bottomStyle <> 0 Then edge.LineStyle = bottomStyle
                    If bottomWeight <> 0 Then edge.Weight = bottomWeight
                    edge = target.Borders(XlBordersIndex.xlInsideHorizontal)
                    If bottomStyle <> 0 Then edge.LineStyle = bottomStyle
                    If bottomWeight <> 0 Then edge.Weight = bottomWeight
                    edge = target.Borders(XlBordersIndex.xlEdgeLeft)
                    If leftStyle <> 0 Then edge.LineStyle = leftStyle
                    If leftWeight <> 0 Then edge.Weight = leftWeight
                    edge = target.Borders(XlBordersIndex.xlEdgeRight)
                    If rightStyle <> 0 Then edge.LineStyle = rightStyle
                    If rightWeight <> 0 Then edge.Weight = rightWeight
                    If cellValue IsNot Nothing Then target.Value = cellValue
                Next

                ' Screen updating is turned back on before the count of split areas is reported.
                AddinGlobals.ExcelApp.ScreenUpdating = True
                ExcelSheetExporter.LogFeatureUse("")
                ' The form is closed when AddinGlobals.IsInitialized is false, before the final
                ' message is shown.
                If Not AddinGlobals.IsInitialized Then Me.Close()
                MsgBox("" & merged.Keys.Count, MsgBoxStyle.Information, "")
                ws = Nothing
            Catch ex As Exception
                ' Any error in the routine is handed to InvokeSetup.
                InvokeSetup()
            End Try
        End Sub

    End Class
End Namespace
