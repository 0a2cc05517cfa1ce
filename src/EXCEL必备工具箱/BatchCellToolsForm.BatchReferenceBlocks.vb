Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class BatchCellToolsForm
        Inherits System.Windows.Forms.Form

        '批量引用同列或行或区域
        Private Sub 版块批量引用_Click(sender As Object, e As EventArgs)
            ' A negative result means the key is held down, so the click opens HelpForm titled
            ' after the clicked control instead of copying anything.
            If ExcelExport.AddinGlobals.GetKeyState(17) < 0 Then
                Dim helpForm As New HelpForm
                helpForm.Text = sender.Text
                helpForm.Show()
                Exit Sub
            End If
            Try
                Dim nextCell As Excel.Range = Nothing
                Dim wbs As Excel.Application
                Dim wss As Excel.Worksheet
                Dim addressAll As Excel.Range
                Dim cellValue As String
                Dim justShowOne As Boolean
                Dim rowOffset As Integer
                Dim colOffset As Integer

                wss = CType(ExcelExport.AddinGlobals.ExcelApp.ActiveSheet, Excel.Worksheet)
                cellValue = ""
                justShowOne = False
                ' An empty LastSheetName gets one ResetSession attempt; if it is still empty,
                ' ZCTIP is shown and nothing is written.
                If ExcelExport.AddinGlobals.LastSheetName = "" Then
                    ResetSession()
                    If ExcelExport.AddinGlobals.LastSheetName = "" Then
                        Dim tip As New ZCTIP
                        tip.ShowDialog()
                        Exit Sub
                    End If
                End If
                If ExcelExport.AddinGlobals.LastSheetName <> "" Then
                    wbs = ExcelExport.AddinGlobals.ExcelApp
                    rowOffset = 0
                    colOffset = 0
                    ' The form is hidden while the modal dialog is up and is shown again or closed
                    ' on every path.
                    Me.Hide()
                    Dim positionDialog As New PositionDialog
                    positionDialog.Instance(Me)
                    positionDialog.Text = sender.Text
                    ' Carries this form's keep-open choice into the dialog so both show the same
                    ' state.
                    GetDialogCheckBox(positionDialog).Checked = GetNotClosingCheckBox(Me).Checked
                    positionDialog.ShowDialog()
                    If DQPZposition = 0 Then
                        Me.Show()
                        Exit Sub
                    End If

                    ' Offsets from the source cell, e.g. for B5: 1 writes B5 itself, 2 writes C5,
                    ' 3 writes B4, 4 writes B6.
                    Select Case DQPZposition
                        Case 1
                            rowOffset = 0
                            colOffset = 0
                        Case 2
                            rowOffset = 0
                            colOffset = 1
                        Case 3
                            rowOffset = -1
                            colOffset = 0
                        Case 4
                            rowOffset = 1
                            colOffset = 0
                    End Select

                    If FirstRadioButton.Checked Then
                        If TypeOf wbs.Selection Is Excel.Range Then
                            addressAll = CType(wbs.Selection, Excel.Range)
                            ' Limits the loop to cells inside the used range; Intersect returns
                            ' Nothing when the selection lies wholly outside it.
                            addressAll = wbs.Intersect(addressAll, wss.UsedRange)
                            If addressAll Is Nothing Then
                                If chk_PLnotClosing.Checked Then
                                    Me.Show()
                                Else
                                    Me.Close()
                                End If
                                Exit Sub
                            End If
                            SheetExport.ExcelSheetExporter.PrepareRange(addressAll, 0)
                            For Each celss As Excel.Range In addressAll
                                cellValue = Validation.ExcelHelper.GetCellComment(celss)
                                If cellValue <> "" Then
                                    ' Row 1 has no cell above it, so an upward copy writes back
                                    ' into the source cell rather than offsetting off the sheet.
                                    If celss.Row = 1 And rowOffset = -1 Then
                                        nextCell = celss
                                    Else
                                        nextCell = celss.Offset(rowOffset, colOffset)
                                    End If
                                    ' A merged target takes the value across its whole merge area,
                                    ' not just its top-left cell.
                                    If nextCell.MergeCells = True Then
                                        nextCell = nextCell.MergeArea
                                    End If
                                    ' Set only when at least one non-empty source value was
                                    ' written.
                                    nextCell.Value = cellValue
                                    justShowOne = True
                                End If
                            Next
                        Else
                            If chk_PLnotClosing.Checked Then
                                Me.Show()
                            Else
                                Me.Close()
                            End If
                            Exit Sub
                        End If
                    End If

                    ' Scopes are tested in turn: selection, then active sheet, then every sheet of
                    ' the active workbook.
                    If SheetScopeOption.Checked Then
                        addressAll = wss.UsedRange
                        If addressAll Is Nothing Then
                            If GetNotClosingCheckBox(Me).Checked Then
                                Me.Show()
                            Else
                                Me.Close()
                            End If
                            Exit Sub
                        End If
                        SheetExport.ExcelSheetExporter.PrepareRange(addressAll, 0)
                        For Each celss As Excel.Range In addressAll
                            cellValue = Validation.ExcelHelper.GetCellComment(celss)
                            If cellValue <> "" Then
                                If celss.Row = 1 And rowOffset = -1 Then
                                    nextCell = celss
                                Else
                                    nextCell = celss.Offset(rowOffset, colOffset)
                                End If
                                If nextCell.MergeCells = True Then
                                    nextCell = nextCell.MergeArea
                                End If
                                nextCell.Value = cellValue
                                justShowOne = True
                            End If
                        Next
                    End If

                    If WorkbookScopeOption.Checked Then
                        SheetExport.ExcelSheetExporter.PrepareWorkbook(wbs.ActiveWorkbook, 1)
                        ' Reuses wss, so after this loop it no longer refers to the sheet that was
                        ' active.
                        For Each wss In wbs.ActiveWorkbook.Worksheets
                            addressAll = wss.UsedRange
                            If addressAll IsNot Nothing Then
                                For Each celss As Excel.Range In addressAll
                                    cellValue = Validation.ExcelHelper.GetCellComment(celss)
                                    If cellValue <> "" Then
                                        If GetRangeRow(celss) = 1 And rowOffset = -1 Then
                                            nextCell = celss
                                        Else
                                            nextCell = celss.Offset(rowOffset, colOffset)
                                        End If
                                        If nextCell.MergeCells = True Then
                                            nextCell = nextCell.MergeArea
                                        End If
                                        nextCell.Value = cellValue
                                        justShowOne = True
                                    End If
                                Next
                            End If
                        Next
                    End If

                    wbs = Nothing
                    SheetExport.ExcelSheetExporter.ShowStatus(CStr(GetResourceString(668854)))
                    If Not justShowOne Then
                        MsgBox("不能批量引用仅占A1的区域！", MsgBoxStyle.Information, "错误提醒")
                    End If
                    ' A checked keep-open box shows the form again for another run; otherwise it
                    ' closes.
                    If Not chk_PLnotClosing.Checked Then
                        Me.Close()
                    Else
                        Me.Show()
                    End If
                End If
            Catch ex As Exception
                ' Any failure ends the run here with a message and shows the form again.
                AddinGlobals.RestoreExcelState()
                MsgBox(ex.Message, MsgBoxStyle.Critical, "错误提醒")
                Me.Show()
            End Try
        End Sub
    End Class
End Namespace
