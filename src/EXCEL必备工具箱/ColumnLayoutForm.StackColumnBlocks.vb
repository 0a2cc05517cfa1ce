Imports ExcelExport
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class ColumnLayoutForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Stacks the selection's column blocks below one another on a new sheet, after optional
        ''' header rows. It returns early with a message when the selection is missing, multi-area,
        ''' outside the used range, whole rows or whole columns.
        ''' </summary>
        Private Sub MergeSheets(a As Object, b As EventArgs)
            Dim sourceSheet As Excel.Worksheet
            Dim targetRange As Excel.Range
            Dim columnCount, rowCount, blockWidth, firstRow, lastRow, firstColumn As Integer
            Dim sourceRange As Excel.Range
            Dim newSheet As Excel.Worksheet
            Dim headerRows, blockIndex, colIndex, lastColumn As Integer

            Try
                If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                    Return
                End If

                If SelectedRange Is Nothing Then
                    MsgBox(ResourceStrings.StringTable.GetString(533702), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Return
                End If

                If SelectedRange.Areas.Count > 1 Then
                    MsgBox(ResourceStrings.StringTable.GetString(533730), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Return
                End If

                sourceSheet = CType(SelectedRange.Parent, Excel.Worksheet)
                ' Intersect gives Nothing when the selection has no used cells, so the stored
                ' selection is cleared and must be picked again.
                targetRange = AddinGlobals.ExcelApp.Intersect(SelectedRange, sourceSheet.UsedRange)
                If targetRange Is Nothing Then
                    MsgBox(ResourceStrings.StringTable.GetString(533764), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    SelectedRange = Nothing
                    RangeTextBox.Text = ""
                    Return
                End If

                If SelectedRange.Rows.Count = sourceSheet.Rows.Count Then
                    MsgBox(ResourceStrings.StringTable.GetString(225678), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Return
                End If

                If SelectedRange.Columns.Count = sourceSheet.Columns.Count Then
                    MsgBox(ResourceStrings.StringTable.GetString(225654), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Return
                End If

                columnCount = SelectedRange.Columns.Count
                rowCount = SelectedRange.Rows.Count
                blockWidth = CInt(ColumnsPerSheetBox.Value)

                ' The selection needs more columns than one block holds, or there is nothing to
                ' split.
                If columnCount <= blockWidth Then
                    MsgBox(String.Format(ResourceStrings.StringTable.GetString(533798), columnCount, blockWidth), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Return
                End If

                ' Worksheets.Add activates the new sheet, so the window setting is read first and
                ' reapplied afterwards.
                Dim windowOption As Boolean = GetWindowOption(AddinGlobals.ExcelApp.ActiveWindow)
                Dim addedSheet As Excel.Worksheet = CType(CType(sourceSheet.Parent, Excel.Workbook).Worksheets.Add(), Excel.Worksheet)
                PrepareSheet(addedSheet)
                AddinGlobals.SetDisplayGridlines(AddinGlobals.ExcelApp.ActiveWindow, windowOption)

                firstRow = CInt(CallByName(SelectedRange.Cells(1), ResourceStrings.StringTable.GetString(43732), CallType.Get))
                lastRow = firstRow + SelectedRange.Rows.Count - 1
                firstColumn = CInt(CallByName(SelectedRange.Cells(1), ResourceStrings.StringTable.GetString(8954), CallType.Get))
                sourceRange = Nothing
                AddinGlobals.ExcelApp.ScreenUpdating = False
                newSheet = addedSheet

                headerRows = 0
                If HeaderCheckBox.Checked Then
                    ' The header band is inclusive and uses sheet rows, not rows relative to the
                    ' selection: DL_BT1 = 2 and DL_BT2 = 4 give 3 rows.
                    headerRows = CInt(DL_BT2.Value - DL_BT1.Value + 1)
                    sourceRange = sourceSheet.Range(sourceSheet.Cells(DL_BT1.Value, firstColumn), sourceSheet.Cells(DL_BT2.Value, firstColumn + blockWidth - 1))
                    targetRange = newSheet.Range(newSheet.Cells(1, 1), newSheet.Cells(headerRows, blockWidth))
                    sourceRange.Copy(targetRange)
                    ' Copy brings the formatting, then writing Value replaces any formulas with
                    ' their results.
                    targetRange.Value = sourceRange.Value
                End If

                lastColumn = 0
                blockIndex = 0
                For colIndex = firstColumn To firstColumn + columnCount - 1 Step blockWidth
                    lastColumn = colIndex + blockWidth - 1
                    ' The last block can be narrower: 7 columns at width 3 give columns 1-3, 4-6
                    ' and 7-7.
                    If lastColumn > firstColumn + columnCount - 1 Then
                        lastColumn = firstColumn + columnCount - 1
                    End If
                    sourceRange = sourceSheet.Range(sourceSheet.Cells(firstRow, colIndex), sourceSheet.Cells(lastRow, lastColumn))
                    ' Each block starts below the headers and earlier blocks: 2 header rows, 10
                    ' rows and blockIndex 1 give rows 13 to 22.
                    targetRange = newSheet.Range(newSheet.Cells(headerRows + blockIndex * rowCount + 1, 1), newSheet.Cells(headerRows + (blockIndex + 1) * rowCount, lastColumn - colIndex + 1))
                    sourceRange.Copy(targetRange)
                    targetRange.Value = sourceRange.Value
                    blockIndex += 1
                Next

                newSheet = Nothing
                AddinGlobals.ExcelApp.ScreenUpdating = True
                AddinGlobals.ExcelApp.CutCopyMode = False
                ' The form stays open when AddinGlobals.IsInitialized is True.
                If Not AddinGlobals.IsInitialized Then
                    Me.Close()
                End If
                MsgBox(ResourceStrings.StringTable.GetString(533870), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
            Catch ex As Exception
                AddinGlobals.ReportError()
            End Try
        End Sub

        Private Sub EmptyHandler(a As Object, b As EventArgs)

        End Sub

        Private Sub RefreshControlState(a As Object, b As EventArgs)
            If _isInitializing = False Then
                HeaderRowsPanel.Enabled = HeaderCheckBox.Checked
            End If
        End Sub

        Private Sub FillDownRows(a As Object, b As EventArgs)
            If _isInitializing = False Then
                ' Keeps DL_BT1 no greater than DL_BT2, so the header band is at least one row.
                If DL_BT1.Value > DL_BT2.Value Then
                    DL_BT2.Value = DL_BT1.Value
                End If
            End If
        End Sub

        Private Sub FillRightColumns(a As Object, b As EventArgs)
            If _isInitializing = False Then
                ' Keeps the same order when the lower bound is edited.
                If DL_BT2.Value < DL_BT1.Value Then
                    DL_BT1.Value = DL_BT2.Value
                End If
            End If
        End Sub
    End Class
End Namespace
