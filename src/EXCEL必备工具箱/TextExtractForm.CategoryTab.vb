Imports Microsoft.Office.Interop
Imports ExcelExport
Imports SheetExport
Imports Validation

Namespace EXCEL必备工具箱
    Partial Public Class TextExtractForm
        Inherits System.Windows.Forms.Form

        Public Sub 类别()
            Dim sht As Excel.Worksheet
            Dim xrng As Excel.Range
            Dim r3 As Excel.Range
            Dim rng1, rng2 As Excel.Range
            Dim ts, ts1 As String
            Dim backedUp As Boolean = False
            Try
                '如无表数据，则退出
                If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                    MsgBox("没有工作表，分类没有意义！", vbInformation, 提示标题)
                    Exit Sub
                End If
                ' A shape or chart selection ends the command without a message.
                If TypeName(AddinGlobals.ExcelApp.Selection) <> "Range" Then Exit Sub
                sht = AddinGlobals.ExcelApp.ActiveSheet
                ' Work is limited to the used range. The intersection is Nothing when the
                ' selection lies wholly outside it.
                xrng = AddinGlobals.ExcelApp.Intersect(AddinGlobals.ExcelApp.Selection, sht.UsedRange)

                If xrng Is Nothing Then
                    MsgBox("你的选择超出了有数据的区域。请将要分析的单元格选择正确后再使用此功能。", vbInformation, 提示标题)
                    Exit Sub
                End If
                If sht.ProtectContents Then
                    MsgBox("", vbInformation, 提示标题)
                    Exit Sub
                End If
                If ListRadioYes.Checked Then
                    If MsgBox("将按照选择的区域进行智能分类。为保证准确性，请先将你想分类的单元格选中，再使用此功能。" & vbCrLf & "如果不选中单元格，则是对整个表的数据进行分类！" & vbCrLf & "确定进行分类吗？" & vbCrLf & "（此操作可用Ctrl+Z撤销）", vbYesNo + vbQuestion, 提示标题) = vbNo Then Exit Sub
                End If

                rng1 = Nothing
                rng2 = Nothing
                ' The whole used range is saved before any write, so undo can restore cells both
                ' inside and beside the selection.
                ExcelSheetExporter.BackupRange(sht.UsedRange, 0)
                backedUp = True
                ts = ""
                ts1 = ""
                ' Cells already filled with results are held in rng1 and skipped, so a selection
                ' that covers the next column never classifies its own output again.
                For Each r3 In xrng
                    If rng1 IsNot Nothing Then
                        If AddinGlobals.ExcelApp.Intersect(r3, rng1) IsNot Nothing Then Continue For
                    End If
                    If LbCHlgs.Checked Then
                        If Mid(CStr(r3.Formula), 1, 1) = "" Then Continue For
                    End If
                    If Not ExcelHelper.IsNullValue(r3.Value) And TypeName(r3.Value) <> "" Then
                        ts = CStr(r3.Value)
                        If ts <> "" Then
                            ts1 = ParseText(ts)
                            If ListRadioNo.Checked Then
                                r3.Value = ts1
                            Else
                                ' Results go one column to the right. That cell may already hold
                                ' data, which the backup below lets undo restore.
                                rng2 = r3.Offset(0, 1)
                                If rng1 Is Nothing Then
                                    rng1 = rng2
                                Else
                                    rng1 = AddinGlobals.ExcelApp.Union(rng1, rng2)
                                End If
                                rng2.Value = ts1
                            End If
                        End If
                    End If
                Next

                ExcelSheetExporter.RegisterUndo("")
            Catch ex As Exception
                ' Any error stops the loop, so cells after the failing one stay unchanged.
                If backedUp Then ExcelSheetExporter.RegisterUndo("")
                AddinGlobals.RestoreExcelState()
                MsgBox(ex.Message, vbCritical, 提示标题)
            End Try
        End Sub
    End Class

End Namespace
