' Gathers the addresses of merged areas, from either the current selection or the sheet's used
' range. It then walks them to do one or both of two things: fill each area with the form's chosen
' colour, and join them into one union range that is selected at the end. The progress bar
' advances once per address, and DoEvents lets StopRequested be noticed during the loop. Any
' exception is handed to RestoreExcelState.
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Public Class MergeCellsForm
    Inherits Form


    ''' <summary>
    ''' 功能：用于查找选定范围内的合并单元格
    ''' </summary>
    Private Sub 查找合并单元格()
        Dim bm填色 As Boolean
        Dim bm定宽 As Boolean
        Dim rng As Excel.Range
        Dim rng_hb As Excel.Range
        Dim n计数 As Integer
        Dim msg As String
        Dim ws As Excel.Worksheet
        Dim colorOle As Integer
        Dim Arr As List(Of String)
        Try
            ' With no workbook open there is no active window selection to read, so the method
            ' exits before touching it.
            If ExcelExport.AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                MsgBox("请先打开或新建需要整理的工作簿。", MsgBoxStyle.Information, "")
                Return
            End If

            bm填色 = CZ_chkBS.Checked
            bm定宽 = ExcludeHiddenCheckBox.Checked

            ' At least one action must be ticked, or the loop would visit every area without
            ' changing anything.
            If Not bm填色 AndAlso Not bm定宽 Then
                MsgBox("", MsgBoxStyle.Information, "")
                Return
            End If

            '选定要处理的区域
            rng = ExcelExport.AddinGlobals.ExcelApp.ActiveWindow.RangeSelection
            ws = CType(ExcelExport.AddinGlobals.ExcelApp.ActiveSheet, Excel.Worksheet)
            rng_hb = Nothing

            Arr = New List(Of String)
            ' If neither radio is checked, Arr stays the empty list created above and the whole
            ' processing block is skipped.
            If RadioFw1.Checked Then
                Arr = Validation.ExcelHelper.GetMergedAreaAddresses(rng, False)
            End If
            If RadioFw2.Checked Then
                Arr = Validation.ExcelHelper.GetMergedAreaAddresses(ws.UsedRange, False)
            End If

            ' ToOle converts the System.Drawing colour into the integer form that Interior.Color
            ' takes.
            colorOle = ColorTranslator.ToOle(LogoPictureBox.BackColor)

            n计数 = 0
            If RadioFw1.Checked OrElse RadioFw2.Checked Then
                If Arr.Count = 0 Then
                    MsgBox("", MsgBoxStyle.Information, "")
                    Return
                End If

                ' rng still holds the original selection here, because it is only reassigned to
                ' each merged area inside the loop.
                SheetExport.ExcelSheetExporter.BackupRange(rng, 0)
                ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = False
                UpdateProgressState(True)
                CZ_ProgressBar1.Value = 0
                CZ_ProgressBar1.Maximum = Arr.Count

                For Each cell As String In Arr
                    CZ_ProgressBar1.Value = CZ_ProgressBar1.Value + 1
                    Application.DoEvents()

                    ' Stopping early skips UpdateProgressState(False) and RecordOperation, and
                    ' only restores the application flags.
                    If StopRequested Then
                        ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                        ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
                        ExcelExport.AddinGlobals.ExcelApp.AskToUpdateLinks = True
                        Return
                    End If

                    rng = ws.Range(cell)

                    If bm填色 Then
                        Try
                            ' A failed fill on one area is swallowed, so the remaining areas are
                            ' still processed.
                            rng.Interior.Color = colorOle
                        Catch ex As Exception
                        End Try
                    End If

                    If bm定宽 Then
                        If rng_hb Is Nothing Then
                            rng_hb = rng
                        Else
                            ' Growing a single Union lets one Select call highlight every
                            ' collected area together.
                            rng_hb = ExcelExport.AddinGlobals.ExcelApp.Union(rng_hb, rng)
                        End If
                    End If

                    n计数 = n计数 + 1
                Next
            End If

            UpdateProgressState(False)
            SheetExport.ExcelSheetExporter.RecordOperation("")
            ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True

            msg = ""
            ' n计数 rises once per address, so a loop that completes leaves it equal to Arr.Count.
            If n计数 = Arr.Count Then
                msg = String.Format("", Arr.Count)
            End If
            If n计数 < Arr.Count Then
                msg = String.Format("", Arr.Count)
            End If

            If bm定宽 Then
                rng_hb.Select()
            End If

            If Not ExcelExport.AddinGlobals.IsInitialized Then
                Me.Activate()
            End If
            MsgBox(msg, MsgBoxStyle.Information, "")
        Catch ex As Exception
            ExcelExport.AddinGlobals.RestoreExcelState()
        End Try
    End Sub


    Private Sub DrawTabHeader(sender As Object, e As DrawItemEventArgs)
        ExcelExport.AddinGlobals.DrawTabHeader(Me, TabControl1, e)
    End Sub

End Class
End Namespace
