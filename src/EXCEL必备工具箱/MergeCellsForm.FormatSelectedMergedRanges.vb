' Adjusts row heights so the text in merged cells of the current selection becomes visible, since
' Excel's row AutoFit does not measure merged cells. Each distinct merge area is unmerged, its
' first row is auto-fitted to measure the height the content needs, and that height is spread over
' the area's rows before the area is merged again. The rowHeights dictionary is shared across
' merge areas, so when HG_HBfirst is checked a row touched by an earlier area is only ever
' enlarged. Progress, cancellation and the final count are reported through the form's controls.
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Public Class MergeCellsForm
    Inherits System.Windows.Forms.Form

    Private Sub FormatSelectedMergedRanges()
        Try
            ' A non-zero workbook count converts to True, so nothing happens when no workbook is
            ' open.
            If ExcelExport.AddinGlobals.ExcelApp.Workbooks.Count Then
                Dim wrapChecked As Boolean = HG_WrapText.Checked
                Dim keepFirst As Boolean = HG_HBfirst.Checked
                Dim sheet As Excel.Worksheet = CType(ExcelExport.AddinGlobals.ExcelApp.ActiveSheet, Excel.Worksheet)

                If Not TypeOf ExcelExport.AddinGlobals.ExcelApp.Selection Is Excel.Range Then
                    MsgBox("请添加需要修复的单元格范围！", vbInformation, thisaddinname)
                    Exit Sub
                End If

                If sheet.ProtectContents Then
                    MsgBox("当前工作表已加密，无法对其进行修复操作！", vbInformation, thisaddinname)
                    Exit Sub
                End If

                Dim large_Rng As Excel.Range
                large_Rng = CType(ExcelExport.AddinGlobals.ExcelApp.Selection, Excel.Range)
                ' Clipping to UsedRange keeps whole-column or whole-sheet selections from walking
                ' millions of empty rows; no overlap yields Nothing.
                large_Rng = ExcelExport.AddinGlobals.ExcelApp.Intersect(sheet.UsedRange, large_Rng)

                If large_Rng Is Nothing Then
                    Exit Sub
                End If

                ' All rows get an ordinary AutoFit first, so heights from unmerged content form
                ' the baseline the distribution below compares against.
                large_Rng.EntireRow.AutoFit()

                ' MergeCells is True when every cell is merged and DBNull when the range is mixed;
                ' only False, meaning no merged cell at all, stops here.
                If Not (IsDBNull(large_Rng.MergeCells) OrElse large_Rng.MergeCells) Then
                    MsgBox(String.Format(ResourceStrings.StringTable.GetString(644682)), vbInformation, thisaddinname)
                    Exit Sub
                End If

                Dim m, i As Integer
                m = 0
                ' The total row count across all areas becomes the progress bar maximum, matching
                ' one step per row in the loop below.
                For i = 1 To large_Rng.Areas.Count
                    m = m + large_Rng.Areas(i).Rows.Count
                Next

                ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = False
                SetTabsEnabled(True)
                ProgressBar1.Value = 0
                ProgressBar1.Maximum = m

                Dim n As New List(Of String)
                Dim o As Excel.Range = Nothing
                Dim r As Excel.Range = Nothing
                Dim s As Double = 0
                Dim x As Double = 0
                Dim avgHeight As Double = 0
                Dim firstHeight As Double = 0
                Dim rowHeights As New Dictionary(Of Integer, Double)
                Dim rowIndex As Integer = 0
                Dim hAlign As Integer
                Dim wrap As Boolean
                Dim rowNo As Integer

                For Each largeeare As Excel.Range In large_Rng.Areas
                    ' Areas with no merged cells are skipped in one step, and the progress bar
                    ' advances by their whole row count.
                    If IsDBNull(largeeare.MergeCells) OrElse largeeare.MergeCells Then
                        Dim SmallRowsF As Integer = largeeare.Columns.Count

                        For Each smallrows As Excel.Range In largeeare.Rows
                            ProgressBar1.Value += 1
                            Application.DoEvents()
                            ' Cancelling restores the application settings but leaves any merge
                            ' area already processed as it is.
                            If CancelRequested Then
                                ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                                ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
                                ExcelExport.AddinGlobals.ExcelApp.AskToUpdateLinks = True
                                Exit Sub
                            End If

                            If IsDBNull(smallrows.MergeCells) OrElse smallrows.MergeCells Then
                                For Each cell As Excel.Range In smallrows.Cells
                                    If cell.MergeCells Then
                                        o = cell.MergeArea
                                        ' A merge area spanning several rows is met once per row,
                                        ' so its address is recorded and it is processed only the
                                        ' first time; n.Count is also the total reported at the
                                        ' end.
                                        If Not n.Contains(o.Address(, , Excel.XlReferenceStyle.xlA1)) Then
                                            n.Add(o.Address(, , Excel.XlReferenceStyle.xlA1))
                                            ' Original height, alignment and wrap are saved
                                            ' because unmerging and the measurement below
                                            ' overwrite them.
                                            firstHeight = o.Rows(1).RowHeight
                                            hAlign = 0
                                            If o.HorizontalAlignment IsNot Nothing Then
                                                hAlign = o.HorizontalAlignment
                                            End If
                                            wrap = o.WrapText

                                            o.UnMerge()
                                            r = o.Rows(1)
                                            ' The first row is laid out across the whole former
                                            ' merge width, optionally wrapped, then auto-fitted;
                                            ' the resulting height s is the total the merged
                                            ' content needs.
                                            r.HorizontalAlignment = Excel.XlHAlign.xlHAlignCenterAcrossSelection
                                            If wrapChecked Then
                                                r.WrapText = True
                                            End If
                                            r.EntireRow.AutoFit()
                                            s = r.RowHeight
                                            ' The first row's height is put back so the loop below
                                            ' starts from the real current heights.
                                            o.Rows(1).RowHeight = firstHeight
                                            ' Example: s = 45 over 3 rows gives avgHeight = 15.
                                            avgHeight = s / o.Rows.Count

                                            For rowNo = 1 To o.Rows.Count
                                                rowIndex = o.Rows(rowNo).Row
                                                ' s is the height still owed. Each row is raised to
                                                ' avgHeight only if shorter, and its final height is
                                                ' subtracted. With rows 12, 20, 12 and avgHeight 15:
                                                ' 15 leaves 30, 20 leaves 10, and 15 leaves -5.
                                                If s > 0 Then
                                                    x = o.Rows(rowNo).RowHeight
                                                    If keepFirst Then
                                                        ' With HG_HBfirst, a row already sized for an
                                                        ' earlier merge area keeps any larger height and can
                                                        ' only grow.
                                                        If rowHeights.Keys.Contains(rowIndex) Then
                                                            If avgHeight > x Then
                                                                o.Rows(rowNo).RowHeight = avgHeight
                                                            End If
                                                            s = s - IIf(avgHeight > x, o.Rows(rowNo).RowHeight, x)
                                                        Else
                                                            ' A row not seen before is set to exactly avgHeight,
                                                            ' even if that shrinks it.
                                                            o.Rows(rowNo).RowHeight = avgHeight
                                                            s = s - o.Rows(rowNo).RowHeight
                                                        End If
                                                        rowHeights(rowIndex) = o.Rows(rowNo).RowHeight
                                                    Else
                                                        If avgHeight > x Then
                                                            o.Rows(rowNo).RowHeight = avgHeight
                                                        End If
                                                        s = s - IIf(avgHeight > x, o.Rows(rowNo).RowHeight, x)
                                                    End If
                                                Else
                                                    ' Once the needed height is used up, unseen rows are
                                                    ' set to height 0 when HG_HBfirst is on; otherwise
                                                    ' they keep their height.
                                                    If keepFirst Then
                                                        If Not rowHeights.Keys.Contains(rowIndex) Then
                                                            o.Rows(rowNo).RowHeight = 0
                                                        End If
                                                    End If
                                                End If
                                            Next

                                            ' Re-merging restores the area. An alignment read as 0
                                            ' is not written back, and wrap is restored only when
                                            ' forced wrapping is off.
                                            o.Merge()
                                            If hAlign <> 0 Then
                                                o.HorizontalAlignment = hAlign
                                            End If
                                            If Not wrapChecked Then
                                                o.WrapText = wrap
                                            End If
                                        End If
                                    End If
                                Next
                            End If
                        Next
                    Else
                        ProgressBar1.Value += largeeare.Rows.Count
                        Application.DoEvents()
                        If CancelRequested Then
                            ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                            ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
                            ExcelExport.AddinGlobals.ExcelApp.AskToUpdateLinks = True
                            Exit Sub
                        End If
                    End If
                Next

                ' The action is recorded and screen updating and the form's tabs are restored only
                ' on normal completion.
                SheetExport.ExcelSheetExporter.RecordAction(ResourceStrings.StringTable.GetString(644714))
                ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                SetTabsEnabled(False)

                If Not ExcelExport.AddinGlobals.IsInitialized Then
                    Me.Activate()
                End If

                MsgBox(String.Format(ResourceStrings.StringTable.GetString(644746), n.Count), vbInformation, thisaddinname)
            End If
        Catch ex As Exception
            ' On any error the progress bar is reset and disabled; ScreenUpdating is not switched
            ' back on here.
            InvokeSetup()

            ProgressBar1.Value = 0
            ProgressBar1.Enabled = False
        End Try
    End Sub

End Class
End Namespace
