' Sorts the rows of one single-area selection on a chosen key column while keeping its merged
' cells, and runs as a method of a Windows Forms dialog. ProcessWorksheetRanges copies each row's
' key value into a helper column and stamps every helper cell with a comment holding its original
' row number. It then sorts the selection on that helper column. If Excel rejects that sort, the
' recorded merges are undone, the sort is rerun, and the comments map old rows to new rows so each
' merge can be rebuilt. Screen updating is off for the run, and the helper column is acted on by
' name once the sort is done.
Imports System.Reflection
Imports Microsoft.Office.Interop.Excel
Imports ExcelExport
Imports SheetExport
Imports Validation

Namespace EXCEL必备工具箱
    Partial Public Class MergeCellsForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' The form fields _selectedRange, PX_KZ, PX_R2 and the key column text are read here.
        ''' _selectedRange is reassigned: it may be widened to entire rows and joined with the
        ''' helper key range.
        ''' </summary>
        Private Sub ProcessWorksheetRanges()
            Dim ws As Worksheet
            Dim lastRow As Integer, keyColumn As Integer, firstRow As Integer
            Dim mergedAreas As List(Of String)
            Dim helperCell As Range
            Dim maxRow As Object
            Dim sortSheet As Worksheet
            Dim sortOrder As Integer
            Dim keyRange As Range
            Dim wb As Workbook
            Dim commentText As String
            Dim rowMap As Dictionary(Of Integer, Integer)
            Dim mergeRow As Integer, mergeCol As Integer, mergeRows As Integer, mergeCols As Integer
            Dim workRange As Range
            Dim helperColumn As Integer
            Dim sourceCell As Range

            Try
                ' Each guard shows a message and returns before anything on the sheet has changed.
                If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then Exit Sub
                If _selectedRange Is Nothing Then
                    MsgBox(ResourceStrings.StringTable.GetString(183760), MsgBoxStyle.Information, BoxIndex(380))
                    Exit Sub
                End If
                ' When PX_KZ is checked, the sort moves whole rows and not just the selected
                ' columns.
                If PX_KZ.Checked Then
                    _selectedRange = _selectedRange.EntireRow
                End If
                workRange = _selectedRange
                ' Multi-area selections are refused, because the sort range and the helper key
                ' range are built from one block of rows.
                If GetAreaCount(workRange.Areas) > 1 Then
                    MsgBox(ResourceStrings.StringTable.GetString(643592), MsgBoxStyle.Information, BoxIndex(380))
                    Exit Sub
                End If
                ws = workRange.Parent
                ' Clipping to UsedRange keeps the loops below from walking empty rows.
                workRange = AddinGlobals.ExcelApp.Intersect(workRange, ws.UsedRange)
                If workRange Is Nothing Then
                    MsgBox(ResourceStrings.StringTable.GetString(643648), MsgBoxStyle.Information, BoxIndex(380))
                    Exit Sub
                End If
                If GetProtectContents(ws) Then
                    MsgBox(ResourceStrings.StringTable.GetString(183960), MsgBoxStyle.Information, BoxIndex(380))
                    Exit Sub
                End If

                helperColumn = 0
                lastRow = ExcelHelper.GetLastRow(ws, 0)
                ' A Math method named by a resource string is called by reflection. It is given
                ' the sheet's last row and a by-name property of the work range's last row, and
                ' its result becomes the loop bound lastRow.
                maxRow = GetType(Math).InvokeMember(ResourceStrings.StringTable.GetString(82742), BindingFlags.InvokeMethod Or BindingFlags.Public Or BindingFlags.Static, Nothing, Nothing, New Object() {lastRow, CallByName(workRange.Rows(GetRangeCount(workRange.Rows)), ResourceStrings.StringTable.GetString(43732), CallType.Get)})
                lastRow = CInt(maxRow)
                ' keyColumn is derived from the key column text on the form. It is shifted by one
                ' at step 70, because the helper column is operated on at step 63.
                keyColumn = CountItems(GetPXCOL1(Me).Text)
                firstRow = CInt(CallByName(workRange.Rows(1), ResourceStrings.StringTable.GetString(43732), CallType.Get))
                AddinGlobals.ExcelApp.ScreenUpdating = False
                ExcelSheetExporter.PrepareRange(workRange, 0)

                ' A partial-width selection takes its helper column from a by-name property of its
                ' first cell. A full-width selection takes it from a fixed index instead.
                If _selectedRange.Columns.Count <> GetRangeCount(ws.Columns) Then
                    helperColumn = CInt(CallByName(workRange.Cells(1), CStr(BoxIndex(17022)), CallType.Get))
                    CallByName(ws.Columns(helperColumn), CStr(BoxIndex(124172)), CallType.Method)
                Else
                    helperColumn = 1
                    CallByName(ws.Columns(BoxIndex(129954)), ResourceStrings.StringTable.GetString(124172), CallType.Method)
                End If
                keyColumn = keyColumn + 1
                ' Each entry is a "row|col|rows|cols" string, split apart in the fallback below.
                ' Example: "5|2|3|1" is a 3-row, 1-column merge starting at row 5, column 2.
                mergedAreas = ExcelHelper.GetMergedAreaAddresses(workRange, True)
                helperCell = Nothing
                sourceCell = Nothing
                sortSheet = ws

                ' Rows above firstRow still get a row-number comment but keep their helper value.
                ' Every row up to lastRow is therefore tagged.
                For rowIndex As Integer = 1 To lastRow
                    helperCell = sortSheet.Cells(rowIndex, helperColumn)
                    If rowIndex >= firstRow Then
                        sourceCell = sortSheet.Cells(rowIndex, keyColumn)
                        ' A merged key cell holds its value only in the merge area's first cell,
                        ' so the value is read from there.
                        If CBool(sourceCell.MergeCells) Then
                            sourceCell = sourceCell.MergeArea.Cells(1)
                        End If
                        helperCell.Value = ExcelHelper.ReadCellValue(sourceCell.Value, True, False)
                    End If
                    ' Reusing an existing comment avoids an error from adding a second comment to
                    ' the same cell.
                    If helperCell.Comment Is Nothing Then
                        helperCell.AddComment(CStr(rowIndex))
                    Else
                        helperCell.Comment.Text(CStr(rowIndex))
                    End If
                Next

                sortOrder = 1
                ' The key range is the helper column over the selected rows. It is joined to the
                ' sort range when the two do not overlap, so it moves with the rows.
                keyRange = sortSheet.Range(sortSheet.Cells(CallByName(_selectedRange.Rows(1), CStr(BoxIndex(43732)), CallType.Get), helperColumn), sortSheet.Cells(CallByName(_selectedRange.Rows(_selectedRange.Rows.Count), CStr(BoxIndex(43732)), CallType.Get), helperColumn))
                If AddinGlobals.ExcelApp.Intersect(_selectedRange, keyRange) Is Nothing Then
                    _selectedRange = AddinGlobals.ExcelApp.Union(_selectedRange, keyRange)
                End If
                wb = ws.Parent
                ' Sort and Select act on the active sheet, so the target workbook and sheet are
                ' activated first.
                If wb.FullName <> AddinGlobals.ExcelApp.ActiveWorkbook.FullName Then
                    wb.Activate()
                End If
                ws.Activate()
                _selectedRange.Select()
                ' sortOrder is 1 unless PX_R2 is checked, in which case it is 2. It is passed as
                ' the sort-order argument of SortFields.Add.
                If PX_R2.Checked Then
                    sortOrder = 2
                End If
                sortSheet.Sort.SortFields.Clear()
                sortSheet.Sort.SortFields.Add(keyRange, , sortOrder)

                Try
                    Dim sheetSort As Sort = sortSheet.Sort
                    sheetSort.SetRange(_selectedRange)
                    SetSortHeader(sheetSort, XlYesNoGuess.xlNo)
                    ApplySort(sheetSort)
                Catch sortEx As Exception
                    Try
                        workRange.Select()
                        AddinGlobals.ExcelApp.DisplayAlerts = False
                        ' Alerts are turned off so that unmerging cells with values raises no
                        ' prompt.
                        workRange.MergeCells = False
                        With sortSheet.Sort
                            .SetRange(_selectedRange)
                            .Header = XlYesNoGuess.xlNo
                            .Apply()
                        End With
                        commentText = ""
                        rowMap = New Dictionary(Of Integer, Integer)
                        ' Each nonempty helper comment gives an original row number. It is mapped
                        ' to the row it now sits in, e.g. rowMap(5) = 9 when row 5 sorted to row
                        ' 9.
                        For rowNo As Integer = 1 To lastRow
                            commentText = ExcelHelper.GetCellComment(sortSheet.Cells(rowNo, helperColumn))
                            If commentText <> "" Then
                                rowMap(CInt(Val(commentText))) = rowNo
                            End If
                        Next
                        mergeRow = 0
                        mergeCol = 0
                        mergeRows = 0
                        mergeCols = 0
                        For Each areaText As String In mergedAreas
                            mergeRow = CInt(areaText.Split("|"c)(0))
                            mergeCol = CInt(areaText.Split("|"c)(1))
                            mergeRows = CInt(areaText.Split("|"c)(2))
                            mergeCols = CInt(areaText.Split("|"c)(3))
                            ' Only the top row of a merge is remapped; its column and size stay as
                            ' recorded. A row that is not in the map keeps its original number.
                            If rowMap.Keys.Contains(mergeRow) Then
                                mergeRow = rowMap(mergeRow)
                            End If
                            ' A by-name property of the top-left cell, called with the recorded
                            ' row and column counts, gives the block to merge again.
                            sourceCell = CallByName(sortSheet.Cells(mergeRow, mergeCol), CStr(BoxIndex(530244)), CallType.Get, mergeRows, mergeCols)
                            sourceCell.Merge()
                        Next
                        AddinGlobals.ExcelApp.DisplayAlerts = True
                    Catch mergeEx As Exception
                        ' On failure the helper column is handled as on success, and InvokeSetup
                        ' runs before leaving.
                        CallByName(sortSheet.Columns(helperColumn), ResourceStrings.StringTable.GetString(38084), CallType.Method)
                        InvokeSetup()
                        Exit Sub
                    End Try
                End Try

                CallByName(sortSheet.Columns(helperColumn), ResourceStrings.StringTable.GetString(38084), CallType.Method)
                helperColumn = 0
                If wb.FullName <> AddinGlobals.ExcelApp.ActiveWorkbook.FullName Then
                    ActivateWorkbook(wb)
                End If
                ws.Activate()
                _selectedRange.Select()
                sortSheet = Nothing
                AddinGlobals.ExcelApp.ScreenUpdating = True
                ExcelSheetExporter.ShowStatus(CStr(BoxIndex(643690)))
                ' The form is disposed before the final message when AddinGlobals is not
                ' initialized.
                If Not AddinGlobals.IsInitialized Then
                    Me.Dispose()
                End If
                MsgBox(BoxIndex(643710), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
            Catch ex As Exception
                InvokeSetup()
            End Try
        End Sub

    End Class
End Namespace
