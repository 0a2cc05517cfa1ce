Imports Excel = Microsoft.Office.Interop.Excel
Imports ExcelExport
Imports SheetExport

Namespace EXCEL必备工具箱
Partial Public Class BatchCellToolsForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents FW3 As System.Windows.Forms.RadioButton

    Private Sub ClearCommentsButton_Click(sender As Object, e As EventArgs)
        ' Virtual key 17 is Ctrl; a negative state means it is held, so the click opens help and
        ' clears nothing.
        If AddinGlobals.GetKeyState(17) < 0 Then
            Dim helpForm As New HelpForm()
            helpForm.ShowTopic(CallByName(sender, GetResourceString(107170), CallType.Get))
            helpForm.Show()
            Exit Sub
        End If
        Try
            Dim xl As Excel.Application = AddinGlobals.ExcelApp
            Dim xSht As Excel.Worksheet = Nothing
            Dim OverallRange As Excel.Range = Nothing
            If GetFormatOptionOne(Me).Checked Then
                OverallRange = xl.Intersect(xl.Selection, xl.ActiveSheet.UsedRange)
                ' Intersect gives Nothing when the selection lies outside the used area, so this
                ' leaves before any backup is made.
                If OverallRange Is Nothing Then
                    Exit Sub
                End If
                xSht = xl.ActiveSheet
                If xSht.ProtectContents Then
                    MsgBox(GetResourceString(668734), MsgBoxStyle.Information, "提示")
                    Exit Sub
                End If
                ExcelSheetExporter.BackupRange(OverallRange, 0)
                For Each xR As Excel.Range In OverallRange
                    ClearRangeComments(xR)
                Next
            End If
            If GetFormatOptionTwo(Me).Checked Then
                xSht = xl.ActiveSheet
                If IsSheetProtected(xSht) Then
                    MsgBox(GetResourceString(668734), MsgBoxStyle.Information, "提示")
                    Exit Sub
                End If
                ExcelSheetExporter.BackupRange(xl.ActiveSheet.UsedRange, 0)
                For Each xR As Excel.Range In xl.ActiveSheet.UsedRange
                    ClearRangeComments(xR)
                Next
            End If
            If FW3.Checked Then
                ' The whole workbook is backed up first because the loop below can stop partway.
                ExcelSheetExporter.BackupWorkbook(xl.ActiveWorkbook, 1)
                For Each xSht In xl.ActiveWorkbook.Worksheets
                    ' Stopping here leaves earlier sheets already cleared and skips the record.
                    If xSht.ProtectContents Then
                        MsgBox(xSht.Name & GetResourceString(668734), MsgBoxStyle.Information, "提示")
                        Exit Sub
                    End If
                    For Each xR As Excel.Range In xSht.UsedRange
                        xR.ClearComments()
                    Next
                Next
            End If
            xl = Nothing
            ExcelSheetExporter.RecordOperation(GetResourceString(668766))
            ' Keep the dialog open and bring it back to front instead of closing.
            If chk_PLnotClosing.Checked Then
                Me.Activate()
                Exit Sub
            End If
            Me.Close()
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub
End Class
End Namespace
