Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports ExcelExport

Namespace EXCEL必备工具箱
Partial Public Class BatchCellToolsForm
    Inherits System.Windows.Forms.Form

    Private Sub ProcessFormulaCells(sender As Object, e As EventArgs)
        Dim myCount As Long
        Dim wb As Workbook
        Dim sht As Worksheet
        Try
            ' Virtual-key 17 is Ctrl; GetKeyState returns a negative value while the key is held,
            ' so a Ctrl+click opens the help window and removes nothing.
            If AddinGlobals.GetKeyState(17) < 0 Then
                Dim frm As New HelpForm()
                frm.InsertItem(sender.Name)
                frm.Show()
                Exit Sub
            End If
            If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then Exit Sub
            wb = AddinGlobals.ExcelApp.ActiveWorkbook
            sht = CType(AddinGlobals.ExcelApp.ActiveSheet, Worksheet)
            wb.Windows(1).DisplayFormulas = False
            Dim rng As Excel.Range = Nothing
            myCount = 0
            ' Only the active sheet is checked here; a protected active sheet stops the selection
            ' and sheet modes, and the workbook-wide one skips it.
            If sht.ProtectContents AndAlso Not GetFormatOptionThree(Me).Checked Then
                MsgBox("工作表已保护,请先撤销保护!", MsgBoxStyle.Information, Title:=DTStitle)
                Exit Sub
            End If

            If FirstRadioButton.Checked Then
                If TypeName(AddinGlobals.ExcelApp.Selection) <> "Range" Then
                    MsgBox("请先选择单元格区域!", MsgBoxStyle.Information, Title:=DTStitle)
                    Exit Sub
                End If
                rng = CType(AddinGlobals.ExcelApp.Selection, Excel.Range)
                ' Limiting the selection to the used range keeps whole-column selections small;
                ' Nothing means the two do not overlap.
                rng = AddinGlobals.ExcelApp.Intersect(rng, sht.UsedRange)
                If rng Is Nothing Then
                    MsgBox("所选区域不在已用区域内!", MsgBoxStyle.Information, Title:=DTStitle)
                    Exit Sub
                End If
                If Validation.ExcelHelper.CountCells(rng) <> 1 Then
                    Try
                        ' On a multi-cell range SpecialCells raises an error when no cell matches,
                        ' so the catch turns that into Nothing.
                        rng = rng.SpecialCells(XlCellType.xlCellTypeFormulas)
                    Catch
                        rng = Nothing
                    End Try
                ElseIf Not CStr(rng.Formula).StartsWith("=") Then
                    rng = Nothing
                End If
                If rng Is Nothing Then
                    MsgBox("所选区域没有公式!", MsgBoxStyle.Information, Title:=DTStitle)
                    Exit Sub
                End If
                AddinGlobals.ExcelApp.ScreenUpdating = False
                AddinGlobals.ExcelApp.Calculation = XlCalculation.xlCalculationManual
                SheetExport.ExcelSheetExporter.BackupRange(rng, 0)
                myCount = CountMatchingCells(rng, sht)
            End If

            If SheetScopeOption.Checked Then
                AddinGlobals.ExcelApp.ScreenUpdating = False
                rng = sht.UsedRange
                Try
                    rng = rng.SpecialCells(XlCellType.xlCellTypeFormulas)
                Catch
                    rng = Nothing
                End Try
                If rng Is Nothing Then
                    ' Screen updating is turned back on before this early exit so the screen is
                    ' not left frozen.
                    AddinGlobals.ExcelApp.ScreenUpdating = True
                    MsgBox("当前工作表没有公式!", MsgBoxStyle.Information, Title:=DTStitle)
                    Exit Sub
                End If
                AddinGlobals.ExcelApp.ScreenUpdating = False
                AddinGlobals.ExcelApp.Calculation = XlCalculation.xlCalculationManual
                SheetExport.ExcelSheetExporter.BackupRange(rng, 0)
                myCount = CountMatchingCells(rng, sht)
            End If

            If GetFormatOptionThree(Me).Checked Then
                AddinGlobals.ExcelApp.ScreenUpdating = False
                AddinGlobals.ExcelApp.Calculation = XlCalculation.xlCalculationManual
                ' The workbook is backed up once, before any sheet is changed.
                SheetExport.ExcelSheetExporter.BackupWorkbook(wb, 1)
                For Each sht In wb.Worksheets
                    If Not sht.ProtectContents Then
                        rng = sht.UsedRange
                        Try
                            rng = rng.SpecialCells(XlCellType.xlCellTypeFormulas)
                        Catch
                            rng = Nothing
                        End Try
                        If rng IsNot Nothing Then
                            ' Counts add up across sheets, so the message shows the workbook
                            ' total.
                            myCount = myCount + CountMatchingCells(rng, sht)
                        End If
                    End If
                Next
            End If

            AddinGlobals.ExcelApp.ScreenUpdating = True
            AddinGlobals.ExcelApp.Calculation = XlCalculation.xlCalculationAutomatic
            SheetExport.ExcelSheetExporter.CommitBackup("删除公式")
            If GetNotClosingCheckBox(Me).Checked Then
                Me.Activate()
            Else
                Me.Close()
            End If
            MsgBox("此文件已删除公式" & myCount, MsgBoxStyle.Information, Title:=DTStitle)
        Catch ex As Exception
            AddinGlobals.RestoreExcelState()
            MsgBox(ex.Message, MsgBoxStyle.Critical, Title:=DTStitle)
        End Try
    End Sub
End Class
End Namespace
