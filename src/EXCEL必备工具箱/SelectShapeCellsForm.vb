Imports Microsoft.Office.Interop.Excel
Imports MSExcel = Microsoft.Office.Interop.Excel
Imports ExcelExport


Namespace EXCEL必备工具箱
''' <summary>
''' Selects the cells covered by the visible shapes on the active sheet, optionally limited to or
''' compared against the current selection.
''' </summary>
Public Class SelectShapeCellsForm
    Private Sub SelectShapeCellsForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.TopMost = AddinGlobals.GetTopMost(Me)
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        AddinGlobals.ShowHelp(Me)
    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Dim followColor As Boolean = WorkbookRadio.Checked
            ' With no workbook open there is no active sheet to read.
            If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                Exit Sub
            End If
            Dim sheet As Worksheet = CType(AddinGlobals.ExcelApp.ActiveSheet, Worksheet)
            Dim shapeCount As Integer = sheet.Shapes.Count
            ' Defaults to every cell on the sheet; only the WorkbookRadio option narrows it to the
            ' selection.
            Dim icell As MSExcel.Range = sheet.Cells
            If WorkbookRadio.Checked = True Then
                If TypeName(AddinGlobals.ExcelApp.Selection) <> "$A$1" Then
                    MsgBox("工作簿中未发现印章，请检查文件是否存在印章！", MsgBoxStyle.Information, "提示")
                    Exit Sub
                End If
                icell = CType(AddinGlobals.ExcelApp.Selection, MSExcel.Range)
            End If
            If SheetRadio.Checked = True Then
                If shapeCount = 0 Then
                    MsgBox("工作表中未发现有印章", MsgBoxStyle.Information, "提示")
                    Exit Sub
                End If
            End If
            Dim isr As MSExcel.Range = Nothing
            For Each shape As Microsoft.Office.Interop.Excel.Shape In sheet.Shapes
                ' Hidden shapes are skipped, so they never add cells.
                If shape.Visible <> 0 Then
                    Dim upperLeftCell As Microsoft.Office.Interop.Excel.Range = shape.TopLeftCell
                    Dim lowerRightCell As Microsoft.Office.Interop.Excel.Range = shape.BottomRightCell
                    ' Union does not accept Nothing, so the first shape's rectangle seeds the
                    ' result.
                    If isr IsNot Nothing Then
                        isr = AddinGlobals.ExcelApp.Union(isr, sheet.Range(upperLeftCell, lowerRightCell))
                    Else
                        isr = sheet.Range(upperLeftCell, lowerRightCell)
                    End If
                End If
            Next
            If SheetRadio.Checked = True Then
                ' Intersect gives Nothing when nothing overlaps, which leads to the message below.
                If followColor Then
                    If isr IsNot Nothing Then
                        isr = AddinGlobals.ExcelApp.Intersect(isr, icell)
                    End If
                End If
            Else
                isr = Validation.ExcelHelper.FindDifferenceRange(icell, isr)
            End If
            If Not AddinGlobals.IsInitialized Then
                Me.Close()
            End If
            If isr IsNot Nothing Then
                isr.Select()
            Else
                MsgBox("请检查所选范围内是否存在印章！", MsgBoxStyle.Information, "提示")
            End If
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub
End Class
End Namespace
