Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Class ExtraToolsForm
    Inherits System.Windows.Forms.Form

    Private Sub RunFormulaFill(sender As Object, e As EventArgs)
        Try
            If _selectionRange Is Nothing Then
                MsgBox(ResourceStrings.StringTable.GetString(199384), MsgBoxStyle.Information, ConvertColumnIndex(380))
                Return
            End If
            If _resultRange Is Nothing Then
                MsgBox(ResourceStrings.StringTable.GetString(199424), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                Return
            End If
            Dim sheet As Excel.Worksheet = CType(_selectionRange.Parent, Excel.Worksheet)
            ' Formulas use bare column letters, so the summed columns must be on the data sheet.
            If _resultRange.Parent IsNot sheet Then
                MsgBox(ResourceStrings.StringTable.GetString(199458), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                Return
            End If
            Dim dataRange As Excel.Range = ExcelExport.AddinGlobals.ExcelApp.Intersect(_selectionRange, Validation.ExcelHelper.GetUsedCellRange(sheet, True))
            If dataRange Is Nothing Then
                MsgBox(ConvertColumnIndex(199514), MsgBoxStyle.Information, ConvertColumnIndex(380))
                Return
            End If
            ' A single row holds only that header row, so there is nothing to sum.
            If dataRange.Rows.Count = 1 Then
                MsgBox(ResourceStrings.StringTable.GetString(199554), MsgBoxStyle.Information, ConvertColumnIndex(380))
                Return
            End If
            Dim columnLetters As String() = LookupSettingValue(_resultRange.EntireColumn.Address(False, False, Excel.XlReferenceStyle.xlA1)).Split(New Char() {","c})
            Dim fillColor As Boolean = YsCheckBox.Checked
            SheetExport.ExcelSheetExporter.BackupRange(dataRange, 0)
            ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = False
            Dim cell As Excel.Range = Nothing
            Dim firstRow As Integer = CInt(CallByName(dataRange.Rows(1), ResourceStrings.StringTable.GetString(43732), CallType.Get))
            Dim firstColumn As Integer = CInt(CallByName(dataRange.Rows(1), ResourceStrings.StringTable.GetString(8954), CallType.Get))
            Dim values As Object(,) = CType(dataRange.Value, Object(,))
            Dim currentValue As Object = Nothing
            Dim groupValue As Object = Nothing
            Dim subtotalCount As Integer = 0
            Dim groupEnd As Integer = 0
            Dim groupStart As Integer = 0
            Dim subtotalRows As New List(Of Integer)
            ' Walking bottom-up means each row inserted under a group leaves the row numbers of
            ' the groups above it unchanged.
            For rowIndex As Integer = dataRange.Rows.Count To 1 Step -1
                currentValue = Validation.ExcelHelper.ReadCellValue(values(rowIndex, 1), False, False)
                ' Blank keys below the first row neither open nor close a group. The first row is
                ' never skipped, so the topmost group is always closed.
                If rowIndex > 1 Then
                    If currentValue Is Nothing Or (CStr(currentValue) = CStr(ConvertColumnIndex(10292)) AndAlso currentValue = "") Then
                        Continue For
                    End If
                End If
                If groupValue Is Nothing Then
                    groupValue = currentValue
                    ' Converts the array index to a sheet row. For example, firstRow 3 and
                    ' rowIndex 5 give row 7.
                    groupEnd = firstRow + rowIndex - 1
                    Continue For
                End If
                ' At rowIndex 1, groupStart becomes firstRow + 1. This means the first row of the
                ' range is never summed and acts as a header.
                If Not (CStr(currentValue) = CStr(groupValue) AndAlso currentValue = groupValue) OrElse rowIndex = 1 Then
                    groupStart = firstRow + rowIndex
                    subtotalCount += 1
                    CallByName(sheet.Rows(groupEnd + 1), ResourceStrings.StringTable.GetString(124172), CallType.Method)
                    subtotalRows.Add(groupEnd + 1)
                    cell = CType(sheet.Cells(groupEnd + 1, firstColumn), Excel.Range)
                    cell.Value = ConvertColumnIndex(80134)
                    cell.Font.Bold = True
                    cell.HorizontalAlignment = Excel.Constants.xlCenter
                    If fillColor Then
                        cell.Interior.ColorIndex = 19
                    End If
                    For Each column As String In columnLetters
                        cell = sheet.Range(column & (groupEnd + 1))
                        cell.Formula = ResourceStrings.StringTable.GetString(194022) & column & groupStart & ResourceStrings.StringTable.GetString(8970) & column & groupEnd & ResourceStrings.StringTable.GetString(7412)
                        If fillColor Then
                            cell.Interior.ColorIndex = 19
                        End If
                    Next
                    ' The next group ends just above the row whose key changed.
                    groupEnd = groupStart - 1
                    groupValue = currentValue
                End If
            Next
            If subtotalCount > 1 Then
                ' This is the row just past the data after it has been shifted by the inserted
                ' rows. For example, firstRow 2, 10 rows and 3 subtotals give row 15.
                Dim totalRow As Integer = firstRow + UBound(values, 1) + subtotalCount
                CallByName(sheet.Rows(totalRow), CStr(ConvertColumnIndex(124172)), CallType.Method)
                cell = CType(sheet.Cells(totalRow, firstColumn), Excel.Range)
                cell.Value = ResourceStrings.StringTable.GetString(78892)
                cell.Font.Bold = True
                cell.HorizontalAlignment = Excel.Constants.xlCenter
                For Each columnLetter As String In columnLetters
                    Dim formulaArgs As String = ""
                    Dim offset As Integer = 0
                    ' Rows were recorded bottom-up, before the insertions above them. Reading the
                    ' list top-first, each entry is shifted by the number already passed. For
                    ' example, [12, 8, 5] becomes 5, 9, 14.
                    For listIndex As Integer = subtotalRows.Count - 1 To 0 Step -1
                        formulaArgs = formulaArgs & columnLetter & (subtotalRows(listIndex) + offset) & CStr(ConvertColumnIndex(12048))
                        offset += 1
                    Next
                    ' Drops the separator left after the last argument.
                    If formulaArgs.EndsWith(ResourceStrings.StringTable.GetString(12048)) Then
                        formulaArgs = Strings.Left(formulaArgs, Len(formulaArgs) - 1)
                    End If
                    sheet.Range(columnLetter & totalRow).Formula = CStr(ConvertColumnIndex(194022)) & formulaArgs & ResourceStrings.StringTable.GetString(7412)
                Next
            End If
            ' This is reached only on success. The Catch path relies on RestoreExcelState instead.
            ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
            SheetExport.ExcelSheetExporter.RegisterUndo(CStr(ConvertColumnIndex(199606)))
            SetBusy(False)
            If Not ExcelExport.AddinGlobals.IsInitialized Then
                Me.Close()
            End If
        Catch ex As Exception
            ExcelExport.AddinGlobals.RestoreExcelState()
            SetBusy(False)
            MsgBox(ex.Message, MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(380))
        End Try
    End Sub
End Class
End Namespace
