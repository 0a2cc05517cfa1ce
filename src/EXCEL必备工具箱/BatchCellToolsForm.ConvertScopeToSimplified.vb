Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports ExcelExport
Imports SheetExport

Namespace EXCEL必备工具箱
Partial Public Class BatchCellToolsForm
    Inherits Form

    ''' <summary>
    ''' Converts cell text in the chosen scope, backing up the affected cells before writing to
    ''' them.
    ''' </summary>
    Private Sub RunButtonClick(ByVal sender As Object, ByVal e As EventArgs)
        ' Virtual key 17 is Ctrl; a negative state means it is held down, so Ctrl-click opens the
        ' other window instead.
        If AddinGlobals.GetKeyState(17) < 0 Then
            Dim f As New HelpForm
            f.Text = sender.Text
            f.Show()
            Exit Sub
        End If
        Try
            Dim sht As Worksheet
            Dim rng As Excel.Range
            Dim cell As Excel.Range
            sht = AddinGlobals.ExcelApp.ActiveSheet
            Dim app As Excel.Application = AddinGlobals.ExcelApp
            If GetFormatOptionOne(Me).Checked Then
                ' Clipping to the used range keeps whole-column selections from visiting empty
                ' cells; Nothing means no overlap, so nothing is backed up or reported.
                rng = app.Intersect(app.Selection, sht.UsedRange)
                If rng Is Nothing Then
                    Exit Sub
                End If
                ExcelSheetExporter.BackupRange(rng, 0)
                For Each cell In rng
                    If TypeName(cell.Value) = "" Then
                        cell.Value = ConvertToSimplified(cell.Value)
                    End If
                Next
                rng = Nothing
            End If
            If SheetScopeOption.Checked Then
                ExcelSheetExporter.BackupRange(sht.UsedRange, 0)
                For Each cell In sht.UsedRange
                    If TypeName(cell.Value) = "" Then
                        cell.Value = ConvertToSimplified(cell.Value)
                    End If
                Next
            End If
            If WorkbookScopeOption.Checked Then
                ExcelSheetExporter.BackupWorkbook(app.ActiveWorkbook, 1)
                For Each sht In app.ActiveWorkbook.Worksheets
                    For Each cell In sht.UsedRange
                        If TypeName(cell.Value) = "" Then
                            cell.Value = ConvertToSimplified(cell.Value)
                        End If
                    Next
                Next
            End If
            app = Nothing
            SheetExport.ExcelSheetExporter.CommitBackup("")
            MsgBox("", vbInformation, "友情提示")
            If GetNotClosingCheckBox(Me).Checked Then
                Me.Activate()
            Else
                Me.Close()
            End If

        Catch ex As Exception
            ' Any failure skips the done message and leaves the dialog open.
            AddinGlobals.RestoreExcelState()
            MsgBox(ex.Message, vbExclamation, "友情提示")
        End Try
    End Sub

    Private Sub FormLoadHandler(sender As Object, e As EventArgs)
    End Sub
End Class
End Namespace
