Imports Microsoft.Office.Interop
Namespace EXCEL必备工具箱
Partial Public Class BatchCellToolsForm
    Inherits System.Windows.Forms.Form

    Public Function ConvertToSimplified(ByRef S As String) As String
        ConvertToSimplified = StrConv(S, vbSimplifiedChinese, 0)       '转简体
    End Function

    Private Sub ConvertCellsClick(sender As Object, e As EventArgs)
        Dim sh As Excel.Worksheet, rng2 As Excel.Range, Isc As Excel.Range
        Dim Tn As Excel.Application
        ' GetKeyState returns a negative value while the key is held, so Ctrl+click opens the help
        ' form and converts nothing.
        If ExcelExport.AddinGlobals.GetKeyState(17) < 0 Then
            Dim T As New HelpForm
            T.Tag = CallByName(sender, ResourceStrings.StringTable.GetString(107170), CallType.Get)
            T.Show()
            Exit Sub
        End If
        Try
            sh = ExcelExport.AddinGlobals.ExcelApp.ActiveSheet
            Tn = ExcelExport.AddinGlobals.ExcelApp
            If GetFormatOptionOne(Me).Checked Then
                ' Intersecting with the used range keeps a whole-column selection from looping
                ' over empty cells; with no overlap the routine exits before saving undo or
                ' reporting.
                Isc = Tn.Intersect(Tn.Selection, sh.UsedRange)
                If Isc Is Nothing Then Exit Sub
                ' The undo copy is taken before any cell is rewritten.
                SheetExport.ExcelSheetExporter.SaveUndoRange(Isc, 0)
                For Each rng2 In Isc
                    ' Only cells whose value type name matches the stored name are rewritten.
                    If TypeName(rng2.Value) = ResourceStrings.StringTable.GetString(10292) Then
                        rng2.Value = ToTraditional(rng2.Value)
                    End If
                Next
                Isc = Nothing
            End If
            If SheetScopeOption.Checked Then
                SheetExport.ExcelSheetExporter.SaveUndoRange(sh.UsedRange, 0)
                For Each rng2 In sh.UsedRange
                    If TypeName(rng2.Value) = GetResourceString(10292) Then
                        rng2.Value = ToTraditional(rng2.Value)
                    End If
                Next
            End If
            If WorkbookScopeOption.Checked Then
                SheetExport.ExcelSheetExporter.SaveUndoWorkbook(Tn.ActiveWorkbook, 1)
                For Each sh In Tn.ActiveWorkbook.Worksheets
                    For Each rng2 In sh.UsedRange
                        If TypeName(rng2.Value) = GetResourceString(10292) Then
                            rng2.Value = ToTraditional(rng2.Value)
                        End If
                    Next
                Next
            End If
            Tn = Nothing
            SheetExport.ExcelSheetExporter.LogOperation(ResourceStrings.StringTable.GetString(668664))
            MsgBox(ResourceStrings.StringTable.GetString(668682), MsgBoxStyle.Information, GetResourceString(380))
            If GetNotClosingCheckBox(Me).Checked Then
                Me.Focus()
            Else
                Me.Close()
            End If
        Catch ex As Exception
            AddinGlobals.RestoreExcelState()
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, GetResourceString(380))
        End Try
    End Sub

End Class
End Namespace
