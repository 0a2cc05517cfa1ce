Imports Microsoft.Office.Interop

Namespace EXCEL必备工具箱
Partial Public Class ReshapeTableForm
    Inherits System.Windows.Forms.Form

    Private _selectionRange As Excel.Range

    Private Sub OnBuildSheetsClick(a As Object, b As EventArgs)
        Try
            Dim workbook As Excel.Workbook = ExcelExport.AddinGlobals.ExcelApp.Workbooks.Add
            Dim sheet As Excel.Worksheet
            ' 判断第二个工作表是否存在 不存在则新建 其他以此类推
            sheet = workbook.Worksheets(1)
            ' Updating is switched back on only when every step succeeds.
            ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = False
            常规示例(sheet)

            ' A new workbook can start with a single sheet, depending on Excel's
            ' sheets-per-new-workbook setting. Adding after the last sheet ensures index 2 exists.
            If workbook.Worksheets.Count < 2 Then
                '在表后增加一个工作表
                workbook.Worksheets.Add(, workbook.Worksheets(workbook.Worksheets.Count))
            End If

            sheet = workbook.Worksheets(2)
            FormatWorksheet(sheet)

            If workbook.Worksheets.Count < 3 Then
                '在表后增加一个工作表
                workbook.Worksheets.Add(, workbook.Worksheets(workbook.Worksheets.Count))
            End If

            sheet = workbook.Worksheets(3)
            FormatWorksheet2(sheet)

            ' The method name comes from a resource and binds late, so a missing name fails only
            ' at run time and goes to the catch.
            CallByName(workbook.Worksheets(1), CStr(GetResourceByIndex(114380)), CallType.Method)

            ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
        Catch ex As Exception
            ExcelExport.AddinGlobals.RestoreExcelState()
        End Try
    End Sub

    ''' <summary>
    ''' 监听选择光标单元格范围
    ''' </summary>
    Private Sub OnSelectRegionClick(a As Object, b As EventArgs)
        Try
            ExcelExport.AddinGlobals.选定区域(Me, EW_QYtext, _selectionRange, CStr(GetResourceByIndex(114400)), 4, True)
        Catch ex As Exception
            ExcelExport.AddinGlobals.RestoreExcelState()
        End Try

    End Sub
End Class
End Namespace
