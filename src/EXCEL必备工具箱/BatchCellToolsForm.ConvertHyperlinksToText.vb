Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class BatchCellToolsForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Writes each cell-anchored link's address text into the cell beside it, for the
        ''' selection, the active sheet or every sheet. Calculation is set to manual during the
        ''' writes and restored on every exit path that follows that switch.
        ''' </summary>
        Private Sub ConvertHyperlinksToText(sender As Object, e As EventArgs)
            Dim calcMode As Integer
            Dim mySheet As Excel.Worksheet
            Dim addr As String
            Dim converted As Boolean
            Dim i As Integer
            Dim app As Excel.Application
            Dim hlRange As Excel.Range, selRange As Excel.Range
            Dim linkText As String, subAddr As String

            ' A negative GetKeyState(17) means Ctrl is held down; the help window opens instead
            ' and nothing is converted.
            If ExcelExport.AddinGlobals.GetKeyState(17) < 0 Then
                Dim helpForm As New HelpForm
                helpForm.Tag = CallByName(sender, ResourceStrings.StringTable.GetString(107170), CallType.Get)
                helpForm.Show()
                Exit Sub
            End If

            ' Captured before Try so the Catch block can restore it.
            calcMode = ExcelExport.AddinGlobals.ExcelApp.Calculation
            Try
                If ExcelExport.AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                    MsgBox(ResourceStrings.StringTable.GetString(670254), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If
                mySheet = ExcelExport.AddinGlobals.ExcelApp.ActiveSheet
                linkText = ""
                addr = ""
                subAddr = ""
                converted = False
                i = 0
                hlRange = Nothing
                app = ExcelExport.AddinGlobals.ExcelApp
                ExcelExport.AddinGlobals.ExcelApp.Calculation = Excel.XlCalculation.xlCalculationManual

                If GetFormatOptionOne(Me).Checked Then
                    ' Exits quietly when the selection's type name differs from resource 8906,
                    ' restoring calculation first.
                    If TypeName(app.Selection) <> CStr(GetResourceString(8906)) Then
                        ExcelExport.AddinGlobals.ExcelApp.Calculation = calcMode
                        Exit Sub
                    End If
                    selRange = ExcelExport.AddinGlobals.ExcelApp.Intersect(app.Selection, mySheet.UsedRange)
                    If selRange.Hyperlinks.Count = 0 Then
                        ExcelExport.AddinGlobals.ExcelApp.Calculation = calcMode
                        Exit Sub
                    End If
                    ' Backup is taken before any write so the change can be undone.
                    SheetExport.ExcelSheetExporter.BackupRange(selRange, 0)
                    For i = 1 To selRange.Hyperlinks.Count
                        ' Type 0 is a link anchored on a cell range; shape links are skipped.
                        If selRange.Hyperlinks(i).Type = 0 Then
                            hlRange = selRange.Hyperlinks(i).Range
                            addr = selRange.Hyperlinks(i).Address
                            subAddr = selRange.Hyperlinks(i).SubAddress
                            ' Precedence: the address alone, the sub-address alone, or both joined
                            ' by resource 670302 when both are set.
                            If addr <> "" Then linkText = addr
                            If subAddr <> "" Then linkText = subAddr
                            If addr <> "" And subAddr <> "" Then linkText = addr & ResourceStrings.StringTable.GetString(670302) & subAddr
                            ' In this scope every cell of the link's range gets its own neighbour
                            ' written; the sheet and workbook scopes write only beside the first
                            ' cell.
                            For Each cell As Excel.Range In hlRange
                                CallByName(CallByName(cell.Cells(1), CStr(GetResourceString(513504)), CallType.Get, 0, 1), ResourceStrings.StringTable.GetString(21678), CallType.Let, linkText)
                                converted = True
                            Next
                        End If
                    Next
                End If

                If SheetScopeOption.Checked Then
                    mySheet = app.ActiveSheet
                    If mySheet.Hyperlinks.Count = 0 Then
                        ExcelExport.AddinGlobals.ExcelApp.Calculation = calcMode
                        Exit Sub
                    End If
                    SheetExport.ExcelSheetExporter.BackupRange(mySheet.UsedRange, 0)
                    For i = 1 To mySheet.Hyperlinks.Count
                        If mySheet.Hyperlinks(i).Type = 0 Then
                            hlRange = mySheet.Hyperlinks(i).Range
                            addr = mySheet.Hyperlinks(i).Address
                            subAddr = mySheet.Hyperlinks(i).SubAddress
                            If addr <> "" Then linkText = addr
                            If subAddr <> "" Then linkText = subAddr
                            If addr <> "" And subAddr <> "" Then linkText = addr & ResourceStrings.StringTable.GetString(670302) & subAddr
                            CallByName(CallByName(hlRange.Cells(1), CStr(GetResourceString(513504)), CallType.Get, 0, 1), ResourceStrings.StringTable.GetString(21678), CallType.Let, linkText)
                            converted = True
                        End If
                    Next
                End If

                If WorkbookScopeOption.Checked Then
                    ' The whole workbook is backed up once, before any sheet is touched.
                    SheetExport.ExcelSheetExporter.BackupWorkbook(app.ActiveWorkbook, 1)
                    For Each mySheet In app.ActiveWorkbook.Worksheets
                        For i = 1 To mySheet.Hyperlinks.Count
                            If mySheet.Hyperlinks(i).Type = 0 Then
                                hlRange = mySheet.Hyperlinks(i).Range
                                addr = mySheet.Hyperlinks(i).Address
                                subAddr = mySheet.Hyperlinks(i).SubAddress
                                If addr <> "" Then linkText = addr
                                If subAddr <> "" Then linkText = subAddr
                                If addr <> "" And subAddr <> "" Then linkText = addr & CStr(GetResourceString(670302)) & subAddr
                                CallByName(CallByName(hlRange.Cells(1), ResourceStrings.StringTable.GetString(513504), CallType.Get, 0, 1), CStr(GetResourceString(21678)), CallType.Let, linkText)
                                converted = True
                            End If
                        Next
                    Next
                End If

                app = Nothing
                ExcelExport.AddinGlobals.ExcelApp.Calculation = calcMode
                ' Recorded even when no link was converted.
                SheetExport.ExcelSheetExporter.RecordAction(CStr(GetResourceString(670312)))
                ' The message appears only if at least one cell was written.
                If converted Then
                    MsgBox(ResourceStrings.StringTable.GetString(670338), MsgBoxStyle.Information, GetResourceString(380))
                End If
                ' With the checkbox ticked, the window stays open for further runs.
                If Not chk_PLnotClosing.Checked Then
                    Me.Close()
                Else
                    Me.Focus()
                End If
            Catch ex As Exception
                ExcelExport.AddinGlobals.ExcelApp.Calculation = calcMode
                MsgBox(ex.Message, MsgBoxStyle.Critical, GetResourceString(380))
                AddinGlobals.RestoreExcelState()
            End Try
        End Sub

    End Class
End Namespace
