Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Public Class BatchCellToolsForm
    Inherits System.Windows.Forms.Form

    Private Sub OnFillColumnsClick(sender As Object, e As EventArgs)
        If ExcelExport.AddinGlobals.GetKeyState(17) >= 0 Then
            Try
                Dim frm As New OptionsForm
                ' This dialog has only two scope options, so the workbook choice is not passed.
                frm.RadioButton1.Checked = FirstRadioButton.Checked
                frm.RadioButton2.Checked = SheetScopeOption.Checked
                frm.Text = CStr(CallByName(sender, ResourceStrings.StringTable.GetString(107170), CallType.Get))
                frm.chk_PLnotClosing.Checked = chk_PLnotClosing.Checked
                Me.Hide()
                frm.Instance(Me)
                Validation.ExcelHelper.RestoreFormState(frm)
            Catch ex As Exception
                ExcelExport.AddinGlobals.RestoreExcelState()
                MsgBox(ex.Message, MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(380))
                Me.Show()
            End Try
        Else
            Dim helpForm As New HelpForm
            helpForm.Text = CStr(CallByName(sender, ResourceStrings.StringTable.GetString(107170), CallType.Get))
            helpForm.Show()
        End If
    End Sub

    Private Sub OnFillAllSheetsClick(sender As Object, e As EventArgs)
        If ExcelExport.AddinGlobals.GetKeyState(17) >= 0 Then
            ' Fill down is the default. Any answer other than Yes switches to fill up.
            Dim fillMode As String = ResourceStrings.StringTable.GetString(668900)
            Me.Hide()
            If MsgBox(ResourceStrings.StringTable.GetString(668912), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, ResourceStrings.StringTable.GetString(380)) <> MsgBoxResult.Yes Then
                fillMode = ResourceStrings.StringTable.GetString(668968)
            End If
            Try
                Dim selRange As Excel.Range = Nothing
                Dim sheet As Excel.Worksheet = ExcelExport.AddinGlobals.ExcelApp.ActiveSheet
                Dim count As Integer = 0
                Dim app As Excel.Application = ExcelExport.AddinGlobals.ExcelApp

                ' 向下填充
                If fillMode = ResourceStrings.StringTable.GetString(668900) Then
                    If FirstRadioButton.Checked Then
                        selRange = Validation.ExcelHelper.GetSelectedRange(True)
                        ' This returns before any backup or commit, so nothing has been changed
                        ' yet.
                        If selRange Is Nothing Then
                            MsgBox(ResourceStrings.StringTable.GetString(72790), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                            Me.Show()
                            Exit Sub
                        End If
                        ' The backup is taken before the fill writes to the range.
                        SheetExport.ExcelSheetExporter.BackupRange(selRange, 0)
                        count = 向下填充(selRange)
                    End If
                    ' Each scope assigns count rather than adding to it. Only the workbook loop
                    ' accumulates across sheets.
                    If SheetScopeOption.Checked Then
                        SheetExport.ExcelSheetExporter.BackupRange(sheet.UsedRange, 0)
                        count = 向下填充(sheet.UsedRange)
                    End If
                    If WorkbookScopeOption.Checked Then
                        ' One backup covers the whole workbook, taken before any sheet is filled.
                        SheetExport.ExcelSheetExporter.BackupWorkbook(app.ActiveWorkbook, 1)
                        ' This reuses the sheet variable, so after the loop it no longer points to
                        ' the active sheet.
                        For Each sheet In app.ActiveWorkbook.Worksheets
                            count += 向下填充(sheet.UsedRange)
                        Next
                    End If
                End If

                ' 向上填充
                If fillMode = ResourceStrings.StringTable.GetString(668968) Then
                    If FirstRadioButton.Checked Then
                        selRange = Validation.ExcelHelper.GetSelectedRange(True)
                        If selRange Is Nothing Then
                            MsgBox(ResourceStrings.StringTable.GetString(72790), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                            Me.Show()
                            Exit Sub
                        End If
                        SheetExport.ExcelSheetExporter.BackupRange(selRange, 0)
                        count = 向上填充(selRange)
                    End If
                    If SheetScopeOption.Checked Then
                        SheetExport.ExcelSheetExporter.BackupRange(sheet.UsedRange, 0)
                        count = 向上填充(sheet.UsedRange)
                    End If
                    If WorkbookScopeOption.Checked Then
                        SheetExport.ExcelSheetExporter.BackupWorkbook(app.ActiveWorkbook, 1)
                        For Each sheet In app.ActiveWorkbook.Worksheets
                            count += 向上填充(sheet.UsedRange)
                        Next
                    End If
                End If

                app = Nothing
                ' This is reached only when every fill succeeded. On an exception, the code jumps
                ' straight to ReleaseResources and nothing is committed.
                SheetExport.ExcelSheetExporter.CommitBackup(ResourceStrings.StringTable.GetString(668980))
                ' Keep-open shows the form again. Otherwise it is closed before the result message
                ' appears.
                If chk_PLnotClosing.Checked Then
                    Me.Show()
                Else
                    Me.Close()
                End If

                ' The message text follows the fill direction, and count is the only format
                ' argument.
                If fillMode = ResourceStrings.StringTable.GetString(668900) Then
                    MsgBox(String.Format(ResourceStrings.StringTable.GetString(669000), count), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                Else
                    MsgBox(String.Format(ResourceStrings.StringTable.GetString(669046), count), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                End If
            Catch ex As Exception
                AddinGlobals.RestoreExcelState()
                MsgBox(ex.Message, MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(380))
                Me.Show()
            End Try
        Else
            Dim helpForm As New HelpForm
            helpForm.Text = CStr(CallByName(sender, ResourceStrings.StringTable.GetString(107170), CallType.Get))
            helpForm.Show()
        End If
    End Sub
End Class
End Namespace
