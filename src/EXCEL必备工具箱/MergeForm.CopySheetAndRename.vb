Imports Microsoft.Office.Interop

Namespace EXCEL必备工具箱
Partial Class MergeForm
    Inherits System.Windows.Forms.Form

    Private Sub CopySheetAndRename(ByRef sourceWorksheet As Excel.Worksheet, ByRef targetWorksheet As Excel.Worksheet, newSheetName As String)
        Try
            If CqgsCheckBox.Checked Then
                Try
                    ' Copies values only; formulas arrive as their results.
                    targetWorksheet.UsedRange.Value = sourceWorksheet.UsedRange.Value
                    Validation.ExcelHelper.ReplaceCellValues(targetWorksheet)
                Catch ex As Exception
                End Try
            End If
            If GetCheckBox1(Me).Checked Then
                ' Names of 27 or more characters skip renaming, so the prefix keeps at least one
                ' character.
                If Len(sourceWorksheet.Name) < 27 Then
                    Try
                        ' For a 4-character source name, at most 23 characters of newSheetName
                        ' precede ".xls".
                        targetWorksheet.Name = Strings.Left(newSheetName, 27 - Len(sourceWorksheet.Name)) & ".xls" & sourceWorksheet.Name
                    Catch ex As Exception
                    End Try
                End If
            End If
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

End Class
End Namespace
