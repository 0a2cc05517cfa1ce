' Merges runs of cells in the first area of the current Excel selection into merged blocks, after
' refusing protected sheets, tables, single cells and selections that already hold merged cells.
' The one form method reads its radio buttons and check boxes to choose a mode: Option1 hands the
' whole range to 超级合并, while Option2 walks rows (CG_Opt_ZX) or columns (CG_Opt_HX) and merges by
' equal values, by blank cells that follow a value, or in fixed-size groups. DisplayAlerts is
' switched off before any merge and restored both on the normal path and in Finally. A closing
' message is shown only when every step completes.
Imports Microsoft.Office.Interop

Namespace EXCEL必备工具箱
    Partial Public Class MergeCellsForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Runs entirely on the active sheet through the add-in's shared Excel application; nothing
        ''' is returned, and every refusal ends in a message box or a silent exit.
        ''' </summary>
        Private Sub MergeDuplicateCells()
            Dim rowCount, startIndex, i, colCount, groupSize, k As Integer
            Dim Cds As Excel.Range
            Dim current, previous As Object
            Dim ws As Excel.Worksheet
            ' Starts as Nothing so that Finally only touches DisplayAlerts if the application
            ' object was obtained.
            Dim app As Excel.Application = Nothing
            Try
                app = ExcelExport.AddinGlobals.ExcelApp
                ' Unless the selection's type name matches resource string 8906, the method leaves
                ' silently with nothing changed.
                If TypeName(app.Selection) <> ResourceStrings.StringTable.GetString(8906) Then
                    Exit Sub
                End If
                ws = CType(app.ActiveSheet, Excel.Worksheet)
                ' A protected sheet is rejected before DisplayAlerts is changed, so nothing needs
                ' restoring on this exit.
                If ws.ProtectContents Then
                    MsgBox(BoxIndex(641376), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If
                ' Turned off so that Excel's prompt about keeping only one value when several
                ' non-empty cells merge does not stop each Merge call.
                app.DisplayAlerts = False
                Cds = CType(app.Selection, Excel.Range)
                If Cds.ListObject IsNot Nothing Then
                    MsgBox(ResourceStrings.StringTable.GetString(641462), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If
                ' Only the first area of a multi-area selection is processed.
                Cds = Cds.Areas(1)
                ' A single-cell selection has nothing to merge and is refused.
                If GetRangeCount(Cds.Rows) = 1 Then
                    If Cds.Columns.Count = 1 Then
                        MsgBox(BoxIndex(641546), MsgBoxStyle.Information, BoxIndex(380))
                        Exit Sub
                    End If
                End If

                ' The range is trimmed to the used range in every mode except Option2 combined
                ' with CG_OPt_HBKZ, where it keeps its full size.
                If Option2.Checked = False OrElse CG_OPt_HBKZ.Checked = False Then
                    Cds = app.Intersect(Cds, ws.UsedRange)
                End If
                If Cds Is Nothing Then
                    MsgBox(ResourceStrings.StringTable.GetString(641586), MsgBoxStyle.Information, BoxIndex(380))
                    Exit Sub
                End If

                If Option2.Checked Then
                    If CG_OPt_HBKZ.Checked Then
                        ' That untrimmed mode is the only one capped: more than 10000 columns or
                        ' 50000 rows is refused.
                        If Cds.Columns.Count > 10000 OrElse Cds.Rows.Count > 50000 Then
                            MsgBox(ResourceStrings.StringTable.GetString(641624), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                            Exit Sub
                        End If
                    End If
                End If

                ' Any cell that is already merged aborts the whole run before any merge is made.
                For Each cell As Excel.Range In Cds
                    If cell.MergeCells = True Then
                        MsgBox(BoxIndex(641668), MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(380))
                        Exit Sub
                    End If
                Next

                SheetExport.ExcelSheetExporter.PrepareRange(Cds, 0)

                If Option1.Checked Then
                    超级合并(Cds)
                End If

                If Option2.Checked Then
                    colCount = Cds.Columns.Count
                    rowCount = GetRangeCount(Cds.Rows)
                    groupSize = CInt(CG_N_each.Text)
                    ' CInt throws on non-numeric text, which reaches the Catch block; a group size
                    ' below 1 only matters for the fixed-group mode.
                    If CG_Opt_each.Checked AndAlso groupSize < 1 Then Exit Sub

                    If CG_Opt_ZX.Checked Then
                        If rowCount < 2 Then Exit Sub

                        If CG_Opt_LX.Checked Then
                            If CG_chk_FBHBNR.Checked Then
                                For k = 1 To Cds.Columns.Count
                                    ' Values are read through CallByName with the property name
                                    ' from resource string 21678.
                                    previous = CallByName(Cds.Cells(1, k), ResourceStrings.StringTable.GetString(21678), CallType.Get)
                                    startIndex = 1
                                    ' The loop runs one row past the range. That extra pass
                                    ' closes the last run without a separate step
                                    ' after the loop.
                                    For i = 2 To rowCount + 1
                                        current = CallByName(Cds.Cells(i, k), ResourceStrings.StringTable.GetString(21678), CallType.Get)
                                        ' Two cells join a run only if their type names match and
                                        ' they compare equal, so the number 5 and the text "5"
                                        ' split. For example, A, A, B in a column: at row 3 rows 1
                                        ' to 2 merge, and at row 4 row 3 is closed on its own.
                                        If i = rowCount + 1 OrElse Not (TypeName(current) = TypeName(previous) AndAlso current = previous) Then
                                            ' Cells(rowCount + 1, k) lies below the range; Excel
                                            ' allows that index, and the OrElse skips comparing
                                            ' its value.
                                            app.Range(Cds.Cells(startIndex, k), Cds.Cells(i - 1, k)).Merge()
                                            app.Range(Cds.Cells(startIndex, k), Cds.Cells(i - 1, k)).WrapText = True
                                            previous = current
                                            startIndex = i
                                        End If
                                    Next
                                Next
                            Else
                                ' Only the first column decides where runs end, but each merge
                                ' spans all selected columns, so whole rows merge together.
                                previous = CallByName(Cds.Cells(1), ResourceStrings.StringTable.GetString(21678), CallType.Get)
                                startIndex = 1
                                For i = 2 To rowCount + 1
                                    current = CallByName(Cds.Cells(i, 1), ResourceStrings.StringTable.GetString(21678), CallType.Get)
                                    If i = rowCount + 1 OrElse Not (TypeName(current) = TypeName(previous) AndAlso current = previous) Then
                                        app.Range(Cds.Cells(startIndex, 1), Cds.Cells(i - 1, colCount)).Merge()
                                        app.Range(Cds.Cells(startIndex, 1), Cds.Cells(i - 1, colCount)).WrapText = True
                                        previous = current
                                        startIndex = i
                                    End If
                                Next
                            End If
                        End If

                        ' A run starts at row 1 whether or not row 1 is blank, so leading blanks
                        ' are merged with the rows below them up to the first non-blank cell.
                        If CG_OPt_HBKZ.Checked Then
                            If CG_chk_FBHBKZ.Checked Then
                                For k = 1 To GetRangeCount(Cds.Columns)
                                    startIndex = 1
                                    For i = 2 To rowCount + 1
                                        current = CallByName(Cds.Cells(i, k), ResourceStrings.StringTable.GetString(21678), CallType.Get)
                                        ' Inside the range, a non-blank cell ends the run above
                                        ' it, which is one value plus the blanks below it. At the
                                        ' extra row, the last run is always merged
                                        ' within the range. For example, with A, blank, blank,
                                        ' B, blank, rows 1 to 3 merge when B is reached, and rows
                                        ' 4 to 5 merge at row 6.
                                        If i < rowCount + 1 AndAlso CStr(current) <> "" OrElse i = rowCount + 1 Then
                                            app.Range(Cds.Cells(startIndex, k), Cds.Cells(i - 1, k)).Merge()
                                            app.Range(Cds.Cells(startIndex, k), Cds.Cells(i - 1, k)).WrapText = True
                                            startIndex = i
                                        End If
                                    Next
                                Next
                            Else
                                ' Same rule as above, but only column 1 is tested and every merge
                                ' covers all columns.
                                startIndex = 1
                                For i = 2 To rowCount + 1
                                    current = CallByName(Cds.Cells(i, 1), ResourceStrings.StringTable.GetString(21678), CallType.Get)
                                    If i < rowCount + 1 AndAlso CStr(current) <> "" OrElse i = rowCount + 1 Then
                                        app.Range(Cds.Cells(startIndex, 1), Cds.Cells(i - 1, colCount)).Merge()
                                        app.Range(Cds.Cells(startIndex, 1), Cds.Cells(i - 1, colCount)).WrapText = True
                                        startIndex = i
                                    End If
                                Next
                            End If
                        End If

                        If CG_Opt_each.Checked Then
                            ' Splits the rows into fixed blocks, the last one shorter if needed;
                            ' with 7 rows and a group size of 3 the blocks are rows 1 to 3, 4 to 6
                            ' and 7 alone.
                            For i = 1 To rowCount Step groupSize
                                超级合并(app.Range(Cds.Cells(i, 1), Cds.Cells(Math.Min(i - 1 + groupSize, rowCount), colCount)))
                            Next
                        End If
                    End If

                    If CG_Opt_HX.Checked Then
                        ' The horizontal modes mirror the vertical ones, with columns in place of
                        ' rows and one extra column past the range closing the last run.
                        If colCount < 2 Then Exit Sub

                        If CG_Opt_LX.Checked Then
                            If CG_chk_FBHBNR.Checked Then
                                For k = 1 To Cds.Rows.Count
                                    previous = CallByName(Cds.Cells(k, 1), ResourceStrings.StringTable.GetString(21678), CallType.Get)
                                    startIndex = 1
                                    For i = 2 To colCount + 1
                                        current = CallByName(Cds.Cells(k, i), ResourceStrings.StringTable.GetString(21678), CallType.Get)
                                        If i = colCount + 1 OrElse Not (TypeName(current) = TypeName(previous) AndAlso current = previous) Then
                                            app.Range(Cds.Cells(k, startIndex), Cds.Cells(k, i - 1)).Merge()
                                            app.Range(Cds.Cells(k, startIndex), Cds.Cells(k, i - 1)).WrapText = True
                                            previous = current
                                            startIndex = i
                                        End If
                                    Next
                                Next
                            Else
                                ' Cells(1) is the top-left cell; only the first row decides the
                                ' runs, and each merge spans all selected rows.
                                previous = CallByName(Cds.Cells(1), ResourceStrings.StringTable.GetString(21678), CallType.Get)
                                startIndex = 1
                                For i = 2 To colCount + 1
                                    current = CallByName(Cds.Cells(1, i), ResourceStrings.StringTable.GetString(21678), CallType.Get)
                                    If i = colCount + 1 OrElse Not (TypeName(current) = TypeName(previous) AndAlso current = previous) Then
                                        app.Range(Cds.Cells(1, startIndex), Cds.Cells(rowCount, i - 1)).Merge()
                                        app.Range(Cds.Cells(1, startIndex), Cds.Cells(rowCount, i - 1)).WrapText = True
                                        previous = current
                                        startIndex = i
                                    End If
                                Next
                            End If
                        End If

                        If CG_OPt_HBKZ.Checked Then
                            If CG_chk_FBHBKZ.Checked Then
                                For k = 1 To Cds.Rows.Count
                                    startIndex = 1
                                    For i = 2 To colCount + 1
                                        current = CallByName(Cds.Cells(k, i), ResourceStrings.StringTable.GetString(21678), CallType.Get)
                                        ' A non-blank cell ends the run to its left; at the extra
                                        ' column the last run is merged, so A, blank, B merges
                                        ' columns 1 to 2 and then column 3 alone.
                                        If i < colCount + 1 AndAlso CStr(current) <> "" OrElse i = colCount + 1 Then
                                            app.Range(Cds.Cells(k, startIndex), Cds.Cells(k, i - 1)).Merge()
                                            app.Range(Cds.Cells(k, startIndex), Cds.Cells(k, i - 1)).WrapText = True
                                            startIndex = i
                                        End If
                                    Next
                                Next
                            Else
                                startIndex = 1
                                For i = 2 To colCount + 1
                                    current = CallByName(Cds.Cells(1, i), ResourceStrings.StringTable.GetString(21678), CallType.Get)
                                    If i < colCount + 1 AndAlso CStr(current) <> "" OrElse i = colCount + 1 Then
                                        app.Range(Cds.Cells(1, startIndex), Cds.Cells(rowCount, i - 1)).Merge()
                                        app.Range(Cds.Cells(1, startIndex), Cds.Cells(rowCount, i - 1)).WrapText = True
                                        startIndex = i
                                    End If
                                Next
                            End If
                        End If

                        If CG_Opt_each.Checked Then
                            ' With 5 columns and a group size of 2, the blocks are columns 1 to 2,
                            ' 3 to 4 and 5 alone.
                            For i = 1 To colCount Step groupSize
                                超级合并(app.Range(Cds.Cells(1, i), Cds.Cells(rowCount, Math.Min(i - 1 + groupSize, colCount))))
                            Next
                        End If
                    End If
                End If

                ' Alerts are restored here; the Finally block also restores them for the early
                ' exits above.
                app.DisplayAlerts = True
                ' Cleared so that Finally does not set DisplayAlerts a second time after it was
                ' restored here.
                app = Nothing
                ProcessFileName(BoxIndex(641716))
                MsgBox(BoxIndex(641738), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                If Not ExcelExport.AddinGlobals.IsInitialized Then
                    MethodCaller.Bind(Me, MethodCaller.Close)
                End If
            Catch ex As Exception
                ' Any failure, including a non-numeric group size, is shown as a message; merges
                ' already made stay in place.
                MsgBox(ex.Message, MsgBoxStyle.Information, BoxIndex(380))
            Finally
                If app IsNot Nothing Then app.DisplayAlerts = True
            End Try
        End Sub

    End Class
End Namespace
