' Lets the user choose a fill colour through Excel's built-in patterns dialog, or take the active
' cell's existing fill, then saves that colour as a setting and shows it on LogoPictureBox.
' ChooseCellColor uses the active cell only as a sample: it records the cell's fill, opens the
' dialog on it, reads the result, and then puts the original fill and selection back.
' ShowCellColorInfo skips the dialog and reads the active cell's current fill directly. Both store
' the colour under the same setting key.
Imports ExcelExport
Imports Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class MergeCellsForm
        Inherits System.Windows.Forms.Form

        Private Sub ChooseCellColor(a As Object, b As EventArgs)
            Try
                ' The method needs an active sheet and cell, so a workbook is created when none is
                ' open.
                If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                    '新建工作簿
                    AddinGlobals.ExcelApp.Workbooks.Add()
                End If

                Dim tsp As Worksheet = AddinGlobals.ExcelApp.ActiveSheet
                ' The dialog changes a cell's format, so the method stops when the sheet is
                ' protected and formatting is not allowed.
                If tsp.ProtectContents Then
                    If Not tsp.Protection.AllowFormattingCells Then
                        MsgBox(ResourceStrings.StringTable.GetString(646508), MsgBoxStyle.Information, "提示")
                        Exit Sub
                    End If
                End If

                With AddinGlobals.ExcelApp
                    Me.Hide()
                    Dim r As Range = .Selection
                    Dim c1 As Range = .ActiveCell
                    ' Only the active cell is selected, so the dialog applies to that one cell;
                    ' the original selection is reselected afterwards.
                    c1.Select()
                    ' A DBNull index is replaced with none so that the CInt below gets a number.
                    If IsDBNull(c1.Interior.ColorIndex) Then
                        c1.Interior.ColorIndex = XlColorIndex.xlColorIndexNone
                    End If
                    Dim c As Integer = CInt(c1.Interior.ColorIndex)
                    Dim cc As Object = c1.Interior.Color

                    '单元格颜色变更
                    .Dialogs(XlBuiltInDialog.xlDialogPatterns).Show()

                    Dim tpc1 As Integer = CInt(c1.Interior.ColorIndex)
                    ' Neither is a real colour.
                    If Not (tpc1 = XlColorIndex.xlColorIndexNone Or tpc1 = XlColorIndex.xlColorIndexAutomatic) Then
                        AddinGlobals.SaveSetting(BoxIndex(638988), CStr(c1.Interior.Color))
                        LogoPictureBox.BackColor = ColorTranslator.FromOle(CInt(c1.Interior.Color))
                    End If

                    ' A cell with no fill or an automatic fill is restored by index; any other
                    ' fill is restored from the saved Color value, so its exact RGB comes back
                    ' rather than a palette match.
                    If c = XlColorIndex.xlColorIndexNone Or c = XlColorIndex.xlColorIndexAutomatic Then
                        c1.Interior.ColorIndex = c
                    Else
                        c1.Interior.Color = cc
                    End If
                    r.Select()
                    Me.Show()
                End With
            Catch ex As Exception
                AddinGlobals.ReportError()
            End Try
        End Sub

        Private Sub ShowCellColorInfo(a As Object, b As EventArgs)
            Try
                Dim c1 As Range = AddinGlobals.ExcelApp.ActiveCell
                Dim tpc2 As Integer = CInt(c1.Interior.ColorIndex)
                ' None and automatic are not real colours, so the user is told instead of a
                ' setting being saved.
                If (tpc2 = XlColorIndex.xlColorIndexNone Or tpc2 = XlColorIndex.xlColorIndexAutomatic) Then
                    MsgBox(ResourceStrings.StringTable.GetString(364214), MsgBoxStyle.Information, "提示")
                Else
                    AddinGlobals.SaveSetting(BoxIndex(638988), CStr(c1.Interior.Color))
                    LogoPictureBox.BackColor = ColorTranslator.FromOle(CInt(c1.Interior.Color))
                End If
            Catch ex As Exception
                AddinGlobals.ReportError()
            End Try
        End Sub

    End Class
End Namespace
