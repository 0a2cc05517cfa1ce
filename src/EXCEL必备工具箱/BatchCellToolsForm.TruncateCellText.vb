Imports Microsoft.Office.Interop
Namespace EXCEL必备工具箱
Partial Public Class BatchCellToolsForm
    Inherits System.Windows.Forms.Form

    Private Sub ProcessWorkbookRanges(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim app As Excel.Application
        Dim sheet As Excel.Worksheet
        Dim targetRange As Excel.Range
        Dim cell As Excel.Range
        Dim padLength As Integer
        Dim changed As Boolean

        ' Key code 17 is Ctrl, and a negative state means it is held down. Ctrl-click opens help
        ' for the clicked control instead of padding anything.
        If ExcelExport.AddinGlobals.GetKeyState(17) < 0 Then
            Dim helpForm As New HelpForm()
            helpForm.Tag = CallByName(sender, CStr(GetResourceString(107170)), CallType.Get)
            helpForm.Show()
            Exit Sub
        End If

        ' Val yields 0 for text that is not a number, so any entry that is not a positive length
        ' leaves before anything changes.
        padLength = CInt(Val(InputBox(CStr(GetResourceString(670678)), ResourceStrings.StringTable.GetString(544714), 10, -1, -1)))
        If padLength <= 0 Then
            Exit Sub
        End If

        changed = False
        Try
            app = ExcelExport.AddinGlobals.ExcelApp
            If app.Workbooks.Count = 0 Then
                Exit Sub
            End If

            sheet = ExcelExport.AddinGlobals.ExcelApp.ActiveSheet
            targetRange = Nothing

            If GetFormatOptionOne(Me).Checked Then
                If TypeName(app.Selection) <> CStr(GetResourceString(8906)) Then
                    If GetNotClosingCheckBox(Me).Checked Then
                        Me.Activate()
                    Else
                        Me.Close()
                    End If
                    Exit Sub
                End If

                targetRange = app.Selection
                ' Clipping to the used range keeps a whole-column selection from visiting every
                ' empty cell. The result is Nothing when the selection lies wholly outside it.
                targetRange = app.Intersect(targetRange, sheet.UsedRange)
                If targetRange Is Nothing Then
                    If GetNotClosingCheckBox(Me).Checked Then
                        Me.Activate()
                    Else
                        Me.Close()
                    End If
                    Exit Sub
                End If

                SheetExport.ExcelSheetExporter.PrepareRange(targetRange, 0)
                For Each cell In targetRange
                    TruncateCellText(cell, padLength, changed)
                Next
            End If

            If GetFormatOptionTwo(Me).Checked Then
                targetRange = sheet.UsedRange
                SheetExport.ExcelSheetExporter.PrepareRange(targetRange, 0)
                For Each cell In targetRange
                    TruncateCellText(cell, padLength, changed)
                Next
            End If

            If GetFormatOptionThree(Me).Checked Then
                SheetExport.ExcelSheetExporter.PrepareWorkbook(app.ActiveWorkbook, 1)
                ' This loop reuses the sheet variable, so the active sheet is no longer held in it
                ' afterwards.
                For Each sheet In app.ActiveWorkbook.Worksheets
                    targetRange = sheet.UsedRange
                    If targetRange IsNot Nothing Then
                        For Each cell In targetRange
                            TruncateCellText(cell, padLength, changed)
                        Next
                    End If
                Next
            End If

            app = Nothing
            SheetExport.ExcelSheetExporter.CommitBackup(ResourceStrings.StringTable.GetString(473412))

            If changed Then
                MsgBox(ResourceStrings.StringTable.GetString(670710), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
            End If

            If GetNotClosingCheckBox(Me).Checked Then
                Me.Activate()
            Else
                Me.Close()
            End If

        Catch ex As Exception
            AddinGlobals.RestoreExcelState()
        End Try

    End Sub

    ''' <summary>
    ''' Pads on the left only and never shortens a value. For example, 42 with length 5 becomes
    ''' three pad characters followed by 42. Sets changed to True whenever a cell is rewritten, and
    ''' leaves it alone otherwise.
    ''' </summary>
    Private Sub TruncateCellText(ByRef cell As Excel.Range, length As Integer, ByRef changed As Boolean)
        Dim text As String
        Try
            Dim value As Object = cell.Value

            If value Is Nothing Then
                Exit Sub
            End If

            If CheckValueEmpty(value) Then
                Exit Sub
            End If

            If Not IsNumeric(value) Then
                Exit Sub
            End If

            ' The converted text counts every character toward the length, so 3.5 already counts
            ' as 3.
            text = CStr(value)
            If Len(text) >= length Then
                Exit Sub
            End If

            text = StrDup(length - Len(text), ResourceStrings.StringTable.GetString(21820)) & text
            ' The format is applied before the value so the padded string is written into a cell
            ' already formatted as text.
            cell.NumberFormatLocal = GetResourceString(80196)
            cell.Value = text
            changed = True

        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

End Class

End Namespace
