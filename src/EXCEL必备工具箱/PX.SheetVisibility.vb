Imports Microsoft.Office.Interop.Excel
Imports ExcelExport

Namespace EXCEL必备工具箱
Partial Public Class PX
    ' The sheet list the two handlers read, which no piece declares.
    Friend WithEvents List1 As System.Windows.Forms.ListBox

    ''' <summary>
    ''' After sheets were hidden, the active sheet may be one of them: the first visible sheet
    ''' becomes active, as Excel itself does.
    ''' </summary>
    Private Sub ApplySheetVisibility()
        Dim wb As Workbook = AddinGlobals.ExcelApp.ActiveWorkbook
        If wb Is Nothing Then Exit Sub
        If CType(wb.ActiveSheet, Worksheet).Visible = XlSheetVisibility.xlSheetVisible Then Exit Sub
        For Each sh As Worksheet In wb.Worksheets
            If sh.Visible = XlSheetVisibility.xlSheetVisible Then
                sh.Activate()
                Exit For
            End If
        Next
    End Sub
End Class
End Namespace
