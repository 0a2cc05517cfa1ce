Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class MoveColumnsForm
        Inherits System.Windows.Forms.Form

        Private Sub ApplySetting(sender As System.Object, e As System.EventArgs)
            Dim selRange As Excel.Range
            Dim wb As Excel.Workbook
            Dim rowRange As Excel.Range
            Dim cellValue As Object
            Dim address As String
            Dim itemCount As Integer, i As Integer, rowNum As Integer
            Dim text As String
            Dim sheet As Excel.Worksheet
            Dim items As List(Of String)
            Try
                ' With no workbook open there is nothing to act on, so the action returns without
                ' a message.
                If ExcelExport.AddinGlobals.ExcelApp.Workbooks.Count = 0 Then Exit Sub
                selRange = Nothing
                If ZDY_R2.Checked Then
                    If TypeName(ExcelExport.AddinGlobals.ExcelApp.Selection) <> ResourceStrings.StringTable.GetString(8906) Then
                        MsgBox(ResourceStrings.StringTable.GetString(96544), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        Exit Sub
                    End If
                    selRange = CType(ExcelExport.AddinGlobals.ExcelApp.Selection, Excel.Range)
                    ' Only the first area of a multi-area selection is used, widened to whole
                    ' columns.
                    selRange = selRange.Areas(1).EntireColumn
                    If selRange.Columns.Count = 1 Then
                        MsgBox(ResourceStrings.StringTable.GetString(540550), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        Exit Sub
                    End If
                End If
                If _dataRange Is Nothing Then
                    MsgBox(ResourceStrings.StringTable.GetString(540588), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If
                wb = ExcelExport.AddinGlobals.ExcelApp.ActiveWorkbook
                sheet = CType(ExcelExport.AddinGlobals.ExcelApp.ActiveSheet, Excel.Worksheet)
                ' Non-numeric text makes CInt throw, and a row number below 1 makes Rows fail;
                ' both go to the Catch.
                rowNum = CInt(ZDY_N1.Text)
                rowRange = CType(sheet.Rows(rowNum), Excel.Range)
                ' Intersect returns Nothing when the chosen row lies outside the active sheet's
                ' used range, which the next check reports.
                rowRange = ExcelExport.AddinGlobals.ExcelApp.Intersect(sheet.UsedRange, rowRange)
                If rowRange Is Nothing Then
                    MsgBox(ResourceStrings.StringTable.GetString(540622), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If
                items = New List(Of String)
                cellValue = Nothing
                text = ""
                ' Values are trimmed, and blanks, error values and repeats are dropped. The check
                ' is case-sensitive, so " A", "A", "" and "a" give ["A", "a"].
                itemCount = _dataRange.Count
                For i = 1 To itemCount
                    cellValue = CallByName(_dataRange.Cells(i), ResourceStrings.StringTable.GetString(21678), CallType.Get)
                    If cellValue IsNot Nothing Then
                        If Not Validation.ExcelHelper.IsErrorValue(cellValue) Then
                            text = Trim(CStr(cellValue))
                            If text <> "" Then
                                If Not items.Contains(text) Then
                                    items.Add(text)
                                End If
                            End If
                        End If
                    End If
                Next
                If items.Count = 0 Then
                    MsgBox(ResourceStrings.StringTable.GetString(540666), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If
                ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = False
                address = ""
                If selRange IsNot Nothing Then
                    ' The address is relative A1 without dollar signs, and stays empty when no
                    ' column was chosen. The same address is passed to every sheet.
                    address = selRange.Address(False, False, Excel.XlReferenceStyle.xlA1)
                End If
                ' Index 0 is the active sheet, 1 the selected sheets and 2 every worksheet. Only
                ' index 0 prepares the row range, which was taken from the active sheet alone.
                If ZDY_Combo1.SelectedIndex = 0 Then
                    SheetExport.ExcelSheetExporter.PrepareRange(rowRange, 0)
                    ProcessSheet(sheet, rowNum, items, address)
                End If
                If ZDY_Combo1.SelectedIndex = 1 Then
                    SheetExport.ExcelSheetExporter.PrepareWorkbook(wb, 1)
                    For Each sheet In wb.Windows(1).SelectedSheets
                        ProcessSheet(sheet, rowNum, items, address)
                    Next
                End If
                If Me.ZDY_Combo1.SelectedIndex = 2 Then
                    SheetExport.ExcelSheetExporter.PrepareWorkbook(wb, 1)
                    For Each sheet In wb.Worksheets
                        ProcessSheet(sheet, rowNum, items, address)
                    Next
                End If
                SheetExport.ExcelSheetExporter.RecordAction(ResourceStrings.StringTable.GetString(540720))
                ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                ' The form closes before the message, but the message is still shown.
                If Not ExcelExport.AddinGlobals.IsInitialized Then
                    Me.Close()
                End If
                MsgBox(ResourceStrings.StringTable.GetString(540740), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
            Catch ex As Exception
                ExcelExport.AddinGlobals.ReportError()
            End Try
        End Sub

    End Class
End Namespace
