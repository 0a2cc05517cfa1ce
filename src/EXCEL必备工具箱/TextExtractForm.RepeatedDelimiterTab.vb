Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class TextExtractForm
        Inherits System.Windows.Forms.Form

        Public Sub 多次定界符()
            Dim ws As Excel.Worksheet
            Dim rng As Excel.Range
            Dim delimiter As String
            Dim cellText As String
            Dim result As String
            Dim doneRange As Excel.Range
            Dim targetCell As Excel.Range
            Dim backedUp As Boolean = False
            Try
                If ExcelExport.AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                    MsgBox("* 没有发现工作表，无法执行！", MsgBoxStyle.Information, "提示")
                    Exit Sub
                End If
                ' A non-range selection, such as a shape, exits without a message.
                If TypeName(ExcelExport.AddinGlobals.ExcelApp.Selection) <> "Range" Then Exit Sub
                ws = CType(ExcelExport.AddinGlobals.ExcelApp.ActiveSheet, Excel.Worksheet)
                ' Clipping to UsedRange keeps a whole-column selection from walking every empty
                ' row. Nothing means the selection and used area don't overlap.
                rng = ExcelExport.AddinGlobals.ExcelApp.Intersect(CType(ExcelExport.AddinGlobals.ExcelApp.Selection, Excel.Range), ws.UsedRange)
                If rng Is Nothing Then
                    MsgBox(GetLookupItem(447564), MsgBoxStyle.Information, "提示")
                    Exit Sub
                End If
                If ws.ProtectContents Then
                    MsgBox("* 工作表已保护，不可执行！", MsgBoxStyle.Information, "提示")
                    Exit Sub
                End If
                delimiter = MultiDelimiterBox.Text
                If delimiter = "" Then
                    MsgBox(GetLookupItem(447694), MsgBoxStyle.Information, "提示")
                    MultiDelimiterBox.Focus()
                    Exit Sub
                End If
                If DC_R2.Checked Then
                    ' The upper count must not be below the lower bound.
                    If MultiDelimiterRule2Count.Value < DC_R2_N1.Value Then
                        MsgBox(GetLookupItem(447724), MsgBoxStyle.Information, "提示")
                        MultiDelimiterRule2Count.Focus()
                        Exit Sub
                    End If
                End If
                If MultiDelimiterRadioYes.Checked Then
                    If MsgBox("您确定清除单元格内容吗？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, ResourceStrings.StringTable.GetString(380)) = MsgBoxResult.No Then Exit Sub
                End If
                doneRange = Nothing
                targetCell = Nothing
                ' The backup is taken before any cell is written so the undo step can restore
                ' every change. It covers all of UsedRange, not just the selection.
                SheetExport.ExcelSheetExporter.BackupForUndo(ws.UsedRange, 0)
                backedUp = True
                cellText = ""
                result = ""
                For Each cell As Excel.Range In rng
                    ' Output written to a right-hand neighbour may itself lie in the selection;
                    ' skipping cells already written keeps results from being reworked a second
                    ' time.
                    If Not doneRange Is Nothing Then
                        If Not ExcelExport.AddinGlobals.ExcelApp.Intersect(cell, doneRange) Is Nothing Then Continue For
                    End If
                    If DC_CHlgs.Checked Then
                        If Mid(CStr(cell.Formula), 1, 1) = GetLookupItem(43628) Then Continue For
                    End If
                    If Not ExcelHelper.IsErrorValue(cell.Value) And TypeName(cell.Value) <> ResourceStrings.StringTable.GetString(92380) Then
                        cellText = CStr(cell.Value)
                        ' Empty text is left untouched, so no blank result overwrites a neighbour.
                        If cellText <> "" Then
                            result = BuildFormattedText(cellText, delimiter)
                            If DC_FG.Checked Then
                                cell.Value = result
                            Else
                                targetCell = cell.Offset(0, 1)
                                If doneRange Is Nothing Then
                                    doneRange = targetCell
                                Else
                                    doneRange = ExcelExport.AddinGlobals.ExcelApp.Union(doneRange, targetCell)
                                End If
                                targetCell.Value = result
                            End If
                        End If
                    End If
                Next
                SheetExport.ExcelSheetExporter.RegisterUndo(GetLookupItem(447780))
            Catch ex As Exception
                ' On an error after the backup, the undo step is still registered so partly
                ' written cells can be restored.
                If backedUp Then SheetExport.ExcelSheetExporter.RegisterUndo(GetLookupItem(447780))
                MsgBox(ex.Message, MsgBoxStyle.Critical, "提示")
                AddinGlobals.RestoreExcelState()
            End Try
        End Sub

    End Class
End Namespace
