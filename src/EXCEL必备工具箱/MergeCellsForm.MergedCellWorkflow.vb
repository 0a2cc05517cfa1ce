' Handles the tab-driven part of a merged-cell tool form over the Excel object model. A tab change
' updates a label and a stored setting, and on the fourth tab fills the PX_QY box from the current
' selection. The run handler passes control to one routine per tab index. UnmergeAndFill is a
' shared helper: it splits listed merged areas and copies each area's top-left value into every
' cell, using a separate strategy when the add-in runs under WPS.
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class MergeCellsForm
        Inherits System.Windows.Forms.Form

        Private Sub ApplyTabAction(sender As Object, e As EventArgs)
            Try
                ' Label9 is shown only on the first four tabs (indexes 0 to 3) and hidden on every
                ' later tab.
                If TabControl1.SelectedIndex < 4 Then
                    Label9.Visible = True
                Else
                    Label9.Visible = False
                End If
                ' While _components2 is True, tab changes skip saving the index and skip reading
                ' the selection; Label9 is still updated.
                If _components2 = False Then
                    SetSharedValue(ResourceStrings.StringTable.GetString(121424), CStr(TabControl1.SelectedIndex))
                    If TabControl1.SelectedIndex = 3 Then
                        If ExcelExport.AddinGlobals.ExcelApp.Workbooks.Count > 0 Then
                            If TypeName(ExcelExport.AddinGlobals.ExcelApp.Selection) = ResourceStrings.StringTable.GetString(8906) Then
                                ' Only runs when the selection's type name matches the stored
                                ' string and a chain of three property reads, taken by name with
                                ' argument 1, returns 0.
                                If CallByName(CallByName(CallByName(ExcelExport.AddinGlobals.ExcelApp.Selection, ResourceStrings.StringTable.GetString(50160), CallType.Get, 1), ResourceStrings.StringTable.GetString(132526), CallType.Get), ResourceStrings.StringTable.GetString(51180), CallType.Get) = 0 Then
                                    _selectedRange = CType(CallByName(ExcelExport.AddinGlobals.ExcelApp.Selection, ResourceStrings.StringTable.GetString(50160), CallType.Get, 1), Excel.Range)
                                    ' Both False arguments give a relative address such as B2:D5
                                    ' rather than $B$2:$D$5.
                                    PX_QY.Text = _selectedRange.Address(False, False)
                                End If
                            End If
                        End If
                    End If
                End If
            Catch ex As Exception
                ' Any COM or conversion failure here is swallowed after the add-in's Excel state
                ' is restored.
                ExcelExport.AddinGlobals.RestoreExcelState()
            End Try
        End Sub

        ''' <summary>
        ''' Each index test is independent, so exactly one routine runs for tabs 0 to 9 and nothing
        ''' runs for any other index.
        ''' </summary>
        Private Sub RunMergedCellWorkflow(sender As Object, e As EventArgs)
            If TabControl1.SelectedIndex = 0 Then
                MergeDuplicateCells()
            End If
            If TabControl1.SelectedIndex = 1 Then
                RunSecondTabAction()
            End If
            If TabControl1.SelectedIndex = 2 Then
                RunThirdTabAction()
            End If
            If TabControl1.SelectedIndex = 3 Then
                RunFourthTabAction()
            End If
            If TabControl1.SelectedIndex = 4 Then
                ProcessWorksheetRanges()
            End If
            If TabControl1.SelectedIndex = 5 Then
                合并单元格填充值()
            End If
            If TabControl1.SelectedIndex = 6 Then
                FormatWorksheetBorders()
            End If
            If TabControl1.SelectedIndex = 7 Then
                FormatSelectedMergedRanges()
            End If
            If TabControl1.SelectedIndex = 8 Then
                合并单元格编写序号()
            End If
            If TabControl1.SelectedIndex = 9 Then
                查找合并单元格()
            End If
        End Sub

        ''' <summary>
        ''' Returns how many of the given addresses were unmerged and filled. Areas whose first cell
        ''' is empty, or that fail the type check when onlyMatching is True, are skipped and not
        ''' counted.
        ''' </summary>
        Private Function UnmergeAndFill(ByRef sheet As Excel.Worksheet, ByRef addresses As List(Of String), onlyMatching As Boolean) As Integer
            Dim result As Integer
            Dim count As Integer = 0
            Try
                ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = False
                Dim area As Excel.Range = Nothing
                Dim firstCell As Excel.Range = Nothing
                Dim cellValue As Object = Nothing
                Dim rowCount As Integer = 0
                Dim columnCount As Integer = 0
                If ExcelExport.AddinGlobals.IsWpsHost Then
                    If sheet.FilterMode Then
                        sheet.ShowAllData()
                    End If
                    ' The worksheet's formats are copied into a temporary sheet at the same
                    ' address before any area is unmerged, so they can be pasted back afterwards.
                    Dim tempSheet As Excel.Worksheet = CType(CType(sheet.Parent, Excel.Workbook).Worksheets.Add(), Excel.Worksheet)
                    Dim usedAddress As String = sheet.UsedRange.Address
                    Dim formatBackup As Excel.Range = tempSheet.Range(usedAddress)
                    sheet.UsedRange.Copy()
                    formatBackup.PasteSpecial(Excel.XlPasteType.xlPasteFormats)
                    For Each address As String In addresses
                        area = sheet.Range(address)
                        cellValue = CallByName(area.Cells(1), ResourceStrings.StringTable.GetString(21678), CallType.Get)
                        If cellValue IsNot Nothing Then
                            ' With onlyMatching False, every non-empty area is processed; with it
                            ' True, only values whose type name equals the stored string are
                            ' processed.
                            If Not onlyMatching OrElse TypeName(cellValue) = ResourceStrings.StringTable.GetString(10292) Then
                                area.UnMerge()
                                ' Assigning one value to the whole unmerged area writes it into
                                ' every cell at once.
                                area.Value = cellValue
                                count += 1
                            End If
                        End If
                    Next
                    formatBackup.Copy()
                    sheet.UsedRange.PasteSpecial(Excel.XlPasteType.xlPasteFormats)
                    ' Alerts are turned off so deleting the temporary sheet does not open a
                    ' confirmation prompt.
                    ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = False
                    tempSheet.Delete()
                    ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
                    ExcelExport.AddinGlobals.ExcelApp.CutCopyMode = False
                Else
                    For Each address As String In addresses
                        area = sheet.Range(address)
                        ' The top-left cell is taken before UnMerge so it still refers to the
                        ' source value afterwards.
                        firstCell = CType(area.Cells(1), Excel.Range)
                        cellValue = firstCell.Value
                        If cellValue IsNot Nothing Then
                            If Not onlyMatching OrElse TypeName(cellValue) = ResourceStrings.StringTable.GetString(10292) Then
                                rowCount = area.Rows.Count
                                columnCount = area.Columns.Count
                                ' This path unmerges the area and fills it by pasting the first cell.
                                ' For a 3x2 area it pastes into A2:A3, then B1:B3.
                                area.UnMerge()
                                firstCell.Copy()
                                ' A single-row area such as A1:C1 skips this paste and is filled
                                ' by the column paste into B1:C1.
                                If rowCount > 1 Then
                                    sheet.Range(area.Cells(2, 1), area.Cells(rowCount, 1)).PasteSpecial(Excel.XlPasteType.xlPasteValuesAndNumberFormats)
                                End If
                                If columnCount > 1 Then
                                    sheet.Range(area.Cells(1, 2), area.Cells(rowCount, columnCount)).PasteSpecial(Excel.XlPasteType.xlPasteValuesAndNumberFormats)
                                End If
                                count += 1
                            End If
                        End If
                    Next
                End If
                ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                ' The count is only copied into result here, so an exception earlier returns 0
                ' even when some areas were already filled.
                result = count
            Catch ex As Exception
                ExcelExport.AddinGlobals.RestoreExcelState()
            End Try
            Return result
        End Function

    End Class
End Namespace
