' Inserts blank rows into the active worksheet between adjacent rows whose marker-column values
' match, scanning from a start row to an end row and optionally checking a second marker column
' when the first one does not match. The click handler validates the workbook, sheet, columns, row
' numbers and protection, and asks for a row height. It then registers one InsertRows job on
' ExcelSheetExporter and records each inserted block's address in that job's Headers before
' inserting it. Screen updating is off during the scan, and any exception is passed to
' AddinGlobals.RestoreExcelState.
Imports Excel = Microsoft.Office.Interop.Excel
Imports ExcelExport
Imports SheetExport
Imports Validation

Namespace EXCEL必备工具箱
Partial Public Class BlankRowForm
    Inherits System.Windows.Forms.Form

    Private Sub ProcessSheetButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim xlsht As Excel.Worksheet
        Dim startRow, endRow, blankCount, curRow, counter, added As Integer
        Dim sameValue, checkCol2 As Boolean
        Dim exCel As Excel.Application
        Dim curSht As Excel.Worksheet
        Try
            If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                MsgBox("请先打开一个工作簿！", MsgBoxStyle.Information, "")
                Exit Sub
            End If
            xlsht = CType(AddinGlobals.ExcelApp.ActiveSheet, Excel.Worksheet)
            If ExcelHelper.IsSheetUnavailable(xlsht, False) Then
                MsgBox("当前工作表无法处理！", MsgBoxStyle.Information, "")
                Exit Sub
            End If

            Dim heightValue As Object = Nothing
            Dim rowsRange As Excel.Range = Nothing
            Dim thisVal As Object = Nothing
            Dim thisVal2 As Object = Nothing
            Dim nextVal As Object = Nothing
            Dim nextVal2 As Object = Nothing
            ' A result of 0 means the column text could not be resolved, which is rejected below;
            ' markCol2 stays 0 unless its checkbox is ticked.
            Dim markCol As Integer = ExcelHelper.ColumnNumber(BC_BZL.Text)
            Dim markCol2 As Integer = 0
            If BC_BZL2_check.Checked Then
                markCol2 = ParseCode(BC_BZL2.Text)
            End If

            If markCol = 0 Then
                MsgBox("该工作表是【" & BC_BZL.Text & "】" & vbCrLf & "请检查工作表表头是否有此列！", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
            If BC_BZL2_check.Checked Then
                If markCol2 = 0 Then
                    MsgBox("第二标志列是【" & BC_BZL2.Text & "】" & vbCrLf & "请检查工作表表头是否有此列！", MsgBoxStyle.Information, "提示")
                    Exit Sub
                End If
                ' Using the same column twice would only repeat the first comparison, so it is
                ' refused.
                If markCol = markCol2 Then
                    MsgBox("该工作表是【" & BC_BZL.Text & "】与第二标志列相同！", MsgBoxStyle.Information, "提示")
                    Exit Sub
                End If
            End If

            Dim idx As Integer = 0
            curRow = 0
            ' CInt throws on non-numeric text, and that exception goes to the Catch block without
            ' a message to the user.
            startRow = CInt(BC_nKS.Text)
            endRow = CInt(BC_nJS.Text)
            blankCount = CInt(BC_nSL.Text)
            If startRow = 0 Or endRow = 0 Or blankCount = 0 Then
                MsgBox("开始行、结束行和空行数都不能为0！", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
            If startRow >= endRow Then
                MsgBox("开始行必须小于结束行！", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If

            If Not AddinGlobals.IsInitialized Then
                Me.Dispose()
            End If
            If endRow - startRow > 10000 Then
                ' Answering Yes cancels the run; No continues.
                If MsgBox("处理的行数超过10000行，耗时可能较长，是否取消？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "提示") = MsgBoxResult.Yes Then
                    Exit Sub
                End If
            End If

            exCel = AddinGlobals.ExcelApp
            If xlsht.ProtectContents Then
                MsgBox("工作表已保护，请先撤销保护！", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
            ' Cancelling the input box returns an empty string, which fails IsNumeric and ends the
            ' handler.
            heightValue = InputBox("请输入空行的行高：", "行高", 14.25)
            If Not IsNumeric(heightValue) Then
                Exit Sub
            End If

            exCel.ScreenUpdating = False
            If Not ExcelSheetExporter.ValidateInput() Then
                ' Screen updating was just turned off, so this failure path turns it back on
                ' before showing the message.
                exCel.ScreenUpdating = True
                MsgBox("操作准备失败！", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
            ExcelSheetExporter.Book = exCel.ActiveWorkbook
            ExcelSheetExporter.Sheet = CType(exCel.ActiveSheet, Excel.Worksheet)
            ExcelSheetExporter.Jobs = Nothing
            ' ReDim(1) creates indexes 0 and 1; only index 1 is filled and used as the job.
            ReDim ExcelSheetExporter.Jobs(1)
            ExcelSheetExporter.Jobs(1).Layout = ExcelSheetExporter.ActionKind.InsertRows
            ExcelSheetExporter.Jobs(1).SheetName = CStr(exCel.ActiveSheet.Name)
            exCel = Nothing

            curRow = startRow
            counter = 1
            added = 0
            sameValue = False
            checkCol2 = BC_BZL2_check.Checked
            curSht = xlsht

            Do
                sameValue = False
                thisVal = curSht.Cells(curRow, markCol).Value
                nextVal = curSht.Cells(curRow + 1, markCol).Value
                ' An empty marker cell reads as Nothing, so a pair involving an empty cell never
                ' counts as matching.
                If thisVal IsNot Nothing AndAlso nextVal IsNot Nothing Then
                    ' A pair matches only when both its text forms and its values compare equal.
                    If CStr(thisVal) = CStr(nextVal) AndAlso thisVal = nextVal Then
                        sameValue = True
                    End If
                End If

                ' The second column is read only when the first did not match, so a match in
                ' either column is enough.
                If checkCol2 AndAlso Not sameValue Then
                    thisVal2 = curSht.Cells(curRow, markCol2).Value
                    nextVal2 = curSht.Cells(curRow + 1, markCol2).Value
                    If thisVal2 IsNot Nothing AndAlso nextVal2 IsNot Nothing Then
                        If CStr(thisVal2) = CStr(nextVal2) AndAlso thisVal2 = nextVal2 Then
                            sameValue = True
                        End If
                    End If
                End If

                If sameValue Then
                    ' The block inserted is blankCount - counter rows; e.g. blankCount 3 with
                    ' counter 1 inserts 2 rows, and once counter reaches blankCount nothing is
                    ' inserted.
                    If counter < blankCount Then
                        idx += 1
                        ' Inserted rows push the original data down, so added extends the loop's
                        ' end bound by the same amount.
                        added = added + blankCount - counter
                        rowsRange = CType(curSht.Cells(curRow + 1, 1).Rows("1:" & blankCount - counter).EntireRow, Excel.Range)
                        If idx = 0 Then
                            ReDim ExcelSheetExporter.Jobs(1).Headers(1)
                        Else
                            ReDim Preserve ExcelSheetExporter.Jobs(1).Headers(idx)
                        End If
                        ' The address is taken before Insert, so it names the rows the blank block
                        ' will occupy.
                        ExcelSheetExporter.Jobs(1).Headers(idx) = rowsRange.Address(False, , Microsoft.Office.Interop.Excel.XlReferenceStyle.xlA1)
                        rowsRange.Insert(Microsoft.Office.Interop.Excel.XlDirection.xlDown)
                        ' The height is applied only when it is strictly between 0 and 409, the
                        ' largest row height Excel accepts; otherwise the new rows keep their
                        ' default height.
                        If heightValue > 0 And heightValue < 409 Then
                            curSht.Cells(curRow + 1, 1).Rows("1:" & blankCount - counter).EntireRow.RowHeight = heightValue
                        End If
                    End If
                    ' Example: curRow 5 with 2 rows inserted at 6–7 makes curRow 7 here and 8
                    ' after the increment, which is where the original row 6 now sits.
                    curRow = curRow + blankCount - counter
                    counter = 1
                Else
                    ' counter grows for each non-matching pair and returns to 1 after every match.
                    counter += 1
                End If
                curRow += 1
            Loop Until curRow > endRow + added

            curSht = Nothing
            AddinGlobals.ExcelApp.ScreenUpdating = True
            SaveSetting("插入空行")
        Catch ex As Exception
            AddinGlobals.RestoreExcelState()
        End Try
    End Sub
End Class
End Namespace
