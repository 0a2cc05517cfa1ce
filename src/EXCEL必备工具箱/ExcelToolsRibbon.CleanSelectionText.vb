' Ribbon click handlers: one rewrites each cell of the selected range, and the others open forms.
' Every handler first checks GetKeyState(17); a negative result opens an OutputForm tagged with
' the clicked control's Tag instead of the normal action. The cleaning handler checks the
' selection, limits the range, asks a three-way question, backs up the range and then loops over
' its cells, with ScreenUpdating off only during that work and restored on both success and error.
Imports Microsoft.Office.Tools.Ribbon
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Public Class ExcelToolsRibbon
    Inherits RibbonBase

#Region "窗体启动"

    Private Sub CleanSelectionText(ByVal sender As Object, ByVal e As RibbonControlEventArgs) Handles Button5.Click
        If AddInContext.WorkbookUtilities.GetKeyState(17) >= 0 Then
            Dim rng As Excel.Range
            Dim answer As MsgBoxResult
            Dim ws As Excel.Worksheet
            Dim cellValue As Object
            Try
                Dim app As Excel.Application = AddInContext.WorkbookUtilities.ExcelApp
                ws = CType(app.ActiveSheet, Excel.Worksheet)
                ' The handler only goes on when the selection's type name equals resource string
                ' 17456; any other selection ends the click without a message.
                If TypeName(app.Selection) <> ResourceStrings.StringResources.GetString(17456) Then
                    Return
                End If
                ' LimitToUsedRange narrows the selection (mode 3); Nothing means there is nothing
                ' to process, so no prompt or backup happens.
                rng = ExcelHelper.LimitToUsedRange(CType(app.Selection, Excel.Range), 3)
                If rng Is Nothing Then
                    Return
                End If
                ' The answer sets the mode for every cell: Yes cleans text toward numbers, No
                ' turns numbers into prefixed text, and Cancel stops before any cell changes.
                answer = MsgBox(ResourceStrings.StringResources.GetString(18546), MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, ResourceStrings.StringResources.GetString(17154))
                If answer = MsgBoxResult.Cancel Then
                    Return
                End If
                AddInContext.WorkbookUtilities.ExcelApp.ScreenUpdating = False
                ' The backup runs before the loop, so the contents are saved before any cell is
                ' rewritten.
                SheetExport.ExcelSheetExporter.BackupRange(rng, 0)
                For Each cell As Excel.Range In rng
                    cellValue = cell.Value
                    If answer = MsgBoxResult.Yes Then
                        ' Only values whose type name matches resource string 18642 are cleaned,
                        ' with Clean and then Trim. The cell is rewritten only if the result
                        ' passes IsNumeric, after resource string 18468 is removed. Val then
                        ' stores a number, so the text "12.5" becomes 12.5.
                        If TypeName(cellValue) = ResourceStrings.StringResources.GetString(18642) Then
                            cellValue = AddInContext.WorkbookUtilities.ExcelApp.WorksheetFunction.Clean(CStr(cellValue))
                            cellValue = Trim(CStr(cellValue))
                            If IsNumeric(cellValue) Then
                                cellValue = Replace(CStr(cellValue), ResourceStrings.StringResources.GetString(18468), "")
                                cell.Value = Val(cellValue)
                            End If
                        Else
                            ' Values that don't match are written back through Formula, so Excel
                            ' re-enters them.
                            cell.Formula = cell.Value
                        End If
                    Else
                        If IsNumeric(cellValue) Then
                            ' Numeric values are stored as resource string 18658 followed by their
                            ' text form.
                            cell.Value = ResourceStrings.StringResources.GetString(18658) & CStr(cellValue)
                        Else
                            cell.Formula = cell.Value
                        End If
                    End If
                Next
                app = Nothing
                AddInContext.WorkbookUtilities.ExcelApp.ScreenUpdating = True
                MsgBox(ResourceStrings.StringResources.GetString(18664))
            Catch ex As Exception
                ' Screen updating is restored on error too; cells rewritten before the failure
                ' keep their new values.
                AddInContext.WorkbookUtilities.ExcelApp.ScreenUpdating = True
                MsgBox(ex.Message, MsgBoxStyle.Information, ResourceStrings.StringResources.GetString(17154))
            End Try
        Else
            Dim OutFM As New OutputForm
            OutFM.Tag = sender.Tag
            OutFM.Show()
        End If
    End Sub

    ''' <summary>
    ''' Like the form openers below, the key check chooses between the named form and the
    ''' OutputForm.
    ''' </summary>
    Private Sub ShowPrimaryWindow(ByVal sender As Object, ByVal e As RibbonControlEventArgs) Handles Button41.Click
        If AddInContext.WorkbookUtilities.GetKeyState(17) >= 0 Then
            Dim FM As New AboutForm
            FM.Show()
        Else
            Dim OutFM As New OutputForm
            OutFM.Tag = sender.Tag
            OutFM.Show()
        End If
    End Sub

    Private Sub OpenFormattingTool(ByVal sender As Object, ByVal e As RibbonControlEventArgs) Handles Button32.Click
        If AddInContext.WorkbookUtilities.GetKeyState(17) >= 0 Then
            Dim FM As New HelpForm
            FM.Show()
        Else
            Dim OutFM As New OutputForm
            OutFM.Tag = sender.Tag
            OutFM.Show()
        End If
    End Sub

    Private Sub OpenProgressWindow(ByVal sender As Object, ByVal e As RibbonControlEventArgs) Handles Button33.Click
        If AddInContext.WorkbookUtilities.GetKeyState(17) >= 0 Then
            Dim FM As New ProgressForm
            FM.Show()
        Else
            Dim OutFM As New OutputForm
            OutFM.Tag = sender.Tag
            OutFM.Show()
        End If
    End Sub

    Private Sub OpenReportWindow(ByVal sender As Object, ByVal e As RibbonControlEventArgs) Handles Button35.Click
        If AddInContext.WorkbookUtilities.GetKeyState(17) >= 0 Then
            Dim FM As New ReportForm
            FM.Show()
        Else
            Dim OutFM As New OutputForm
            OutFM.Tag = sender.Tag
            OutFM.Show()
        End If
    End Sub

#End Region

End Class
End Namespace
