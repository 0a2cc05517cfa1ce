' Fills merged cells in the selection: each distinct merged area inside the selected part of the
' used range is unmerged and every cell gets the area's top-left formula. The range is backed up
' before any change and committed after all areas are filled.
Imports Microsoft.Office.Tools.Ribbon
Imports Excel = Microsoft.Office.Interop.Excel
Imports AddInContext
Imports ExcelUtilities

Namespace EXCEL必备工具箱
Partial Public Class ExcelToolsRibbon
    Inherits RibbonBase

    Private Sub ApplyMergedAreaFormulas(sender As Object, e As RibbonControlEventArgs) Handles Button2.Click
        ' Key code 17 is Ctrl; a negative state means it is held, so the click opens OutputForm
        ' with the button's tag instead.
        If WorkbookUtilities.GetKeyState(17) < 0 Then
            Dim frm As New OutputForm : frm.Tag = sender.Tag : frm.Show() : Exit Sub
        End If
        Dim delRng As Excel.Range, f As Boolean, ar() As String, xxx As Integer = 1, sheet As Excel.Worksheet
        Dim Row As Excel.Range, a As String, b As String, fmt As String
        Try
            fmt = ""
            Dim xlApp As Excel.Application = WorkbookUtilities.ExcelApp
            sheet = xlApp.ActiveSheet
            If TypeName(xlApp.Selection) <> "Range" Then Exit Sub
            delRng = xlApp.Intersect(xlApp.Selection, sheet.UsedRange) : If delRng Is Nothing Then Exit Sub
            SheetExport.ExcelSheetExporter.BackupRange(delRng, 0) : ReDim ar(1)
            ' Each cell of an area reports the same MergeArea address, so the search records each
            ' area once; ar(0) stays unused and the last slot stays empty.
            For Each Row In delRng
                If Row.MergeCells Then
                    b = Row.MergeArea.Address(False, False)
                    f = False
                    For xxx = 1 To UBound(ar)
                        If ar(xxx) = b Then f = True : Exit For
                    Next
                    If f = False Then ar(UBound(ar)) = b : ReDim Preserve ar(UBound(ar) + 1)
                End If
            Next
            ' UBound still 1 means no merged area was found.
            If UBound(ar) = 1 Then MsgBox(文本_无重复, 0 + 64, "提示") : Exit Sub
            ' Two areas found leave UBound at 3, so xxx runs 1 to 2.
            For xxx = 1 To UBound(ar) - 1
                delRng = xlApp.Range(ar(xxx))
                ' The formula is read before UnMerge.
                a = delRng.Cells(1).Formula
                fmt = delRng.NumberFormatLocal
                delRng.NumberFormatLocal = "@"
                delRng.UnMerge()
                For Each Row In delRng
                    Row.Formula = a
                Next
                delRng.NumberFormatLocal = fmt
            Next
            xlApp = Nothing
            SheetExport.ExcelSheetExporter.CommitBackup("")
        Catch ex As Exception
            MsgBox(ex.Message, 0 + 64, "提示")
        End Try
    End Sub

End Class
End Namespace
