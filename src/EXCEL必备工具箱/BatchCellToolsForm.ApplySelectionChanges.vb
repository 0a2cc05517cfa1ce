Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class BatchCellToolsForm
        Inherits System.Windows.Forms.Form

        Private Sub ApplySelectionChanges(ByVal i As Object, ByVal e As System.EventArgs)
            Dim c As Excel.Range
            Dim applx As Excel.Application
            Dim Instr As Integer
            Dim Set_Shap As Boolean
            Dim Irng As Excel.Range
            Dim WSh As Excel.Worksheet
            ' A Ctrl+click shows help and returns before anything in the workbook is touched.
            If ExcelExport.AddinGlobals.GetKeyState(17) < 0 Then
                Dim HelpFm As New HelpForm
                HelpFm.Text = CStr(CallByName(i, ResourceStrings.StringTable.GetString(107170), CallType.Get))
                HelpFm.Show()
                Exit Sub
            End If
            Try
                If ExcelExport.AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                    Exit Sub
                End If
                WSh = CType(ExcelExport.AddinGlobals.ExcelApp.ActiveSheet, Excel.Worksheet)
                Set_Shap = True
                Instr = MsgBox("警告：此操作会覆盖原内容、请先备份所有文件！" + vbCrLf + "是-连同图片b操作   否-仅复制选区   取消-退出", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question)
                ' Cancel stops before anything changes, No clears Set_Shap, and Yes keeps it True.
                If Instr = MsgBoxResult.Cancel Then Exit Sub
                If Instr = MsgBoxResult.No Then Set_Shap = False
                ' Protection is checked only on the active sheet, and only for the selection and
                ' sheet scopes. The workbook scope skips protected sheets one by one instead.
                If FirstRadioButton.Checked OrElse SheetScopeOption.Checked Then
                    If WSh.ProtectContents Then
                        MsgBox("保护工作表状态下不能进行此操作", MsgBoxStyle.Information, "提示")
                        Exit Sub
                    End If
                End If
                applx = ExcelExport.AddinGlobals.ExcelApp
                applx.ScreenUpdating = False
                If FirstRadioButton.Checked Then
                    ' Intersecting with UsedRange limits the loop to used cells. If the selection
                    ' lies wholly outside it, the result is Nothing, so screen updating is
                    ' restored before returning.
                    Irng = applx.Intersect(CType(applx.Selection, Excel.Range), WSh.UsedRange)
                    If Irng Is Nothing Then
                        applx.ScreenUpdating = True
                        Exit Sub
                    End If
                    SheetExport.ExcelSheetExporter.PrepareRange(Irng, 0)
                    For Each c In Irng
                        ProcessRangeText(c, Set_Shap)
                    Next
                    c = Nothing
                End If
                If SheetScopeOption.Checked Then
                    SheetExport.ExcelSheetExporter.PrepareRange(WSh.UsedRange, 0)
                    For Each c In WSh.UsedRange
                        ProcessRangeText(c, Set_Shap)
                    Next
                End If
                If WorkbookScopeOption.Checked Then
                    SheetExport.ExcelSheetExporter.PrepareWorkbook(ExcelExport.AddinGlobals.ExcelApp.ActiveWorkbook, 1)
                    For Each WSh In applx.ActiveWorkbook.Worksheets
                        If Not WSh.ProtectContents Then
                            For Each c In WSh.UsedRange
                                ProcessRangeText(c, Set_Shap)
                            Next
                        End If
                    Next
                End If
                applx.ScreenUpdating = True
                applx = Nothing
                SheetExport.ExcelSheetExporter.ShowStatusMessage(ResourceStrings.StringTable.GetString(473394))
                ' When the keep-open box is checked, the form is reactivated instead of closed, so
                ' it can be run again.
                If chk_PLnotClosing.Checked Then
                    Me.Activate()
                Else
                    Me.Close()
                End If
            Catch ER As Exception
                ExcelExport.AddinGlobals.RestoreExcelState()
            End Try
        End Sub
    End Class
End Namespace
