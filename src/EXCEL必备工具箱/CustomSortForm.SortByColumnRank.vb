Imports Excel = Microsoft.Office.Interop.Excel
Imports ExcelExport
Imports SheetExport
Imports Validation

Namespace EXCEL必备工具箱
    Partial Public Class CustomSortForm
        Inherits Form

        ''' <summary>
        ''' Sorts the selected rows by one column: collects the distinct cleaned texts, ranks them,
        ''' writes each row's rank into a temporary helper column, sorts on it and removes the
        ''' helper column again.
        ''' </summary>
        Private Sub ProcessExcelData(ByVal sender As Object, ByVal e As EventArgs)
            Dim keyColumn As Integer
            Dim dataRange As Excel.Range
            Dim trimText As Boolean
            Dim removeText As Boolean
            Dim keyList As List(Of String)
            Dim itemText As String
            Dim cellValue As Object
            Dim keys() As String
            Dim orderIndex As Dictionary(Of String, Integer)
            Dim lastRow As Integer
            Dim i As Integer
            Dim k As Integer
            Dim rowIndex As Integer
            Dim sortOrder As Integer
            Dim helperRange As Excel.Range
            Dim wb As Excel.Workbook
            Dim ws As Excel.Worksheet = Nothing
            Dim helperColumn As Integer = 0
            Try
                If AddinGlobals.ExcelApp.Workbooks.Count <> 0 Then
                    If _selectedRange IsNot Nothing Then
                        If SZ_ComboBox1.SelectedIndex >= 0 Then
                            ' Read before the selection is widened to whole rows, so the key
                            ' column comes from the original selection.
                            keyColumn = CInt(CallByName(_selectedRange.Columns(GetSheetComboBox(Me).SelectedIndex + 1), ResourceStrings.StringTable.GetString(17022), CallType.Get))
                            If GetShowHeaderCheckBox(Me).Checked Then
                                _selectedRange = _selectedRange.EntireRow
                            End If
                            dataRange = _selectedRange
                            ws = CType(dataRange.Parent, Excel.Worksheet)
                            ' Limiting the range to the used area keeps whole-row selections from
                            ' scanning every column and row of the sheet.
                            dataRange = AddinGlobals.ExcelApp.Intersect(dataRange, ws.UsedRange)
                            If IsSheetProtected(ws) Then
                                MsgBox(GetMessageText(183960), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                                Exit Sub
                            End If

                            trimText = SZ_cSW.Checked
                            removeText = SZ_CQB.Checked
                            keyList = New List(Of String)
                            itemText = ""
                            For i = 1 To dataRange.Rows.Count
                                cellValue = CallByName(ws.Cells(dataRange.Row + i - 1, keyColumn), CStr(GetMessageText(21678)), CallType.Get)
                                If Not ExcelHelper.IsEmptyValue(cellValue) And TypeName(cellValue) <> ResourceStrings.StringTable.GetString(92380) Then
                                    itemText = CStr(cellValue)
                                    ' Trimming or removing text can leave an empty string; such
                                    ' values get no rank and their helper cell stays blank.
                                    If itemText <> "" Then
                                        If trimText Then
                                            itemText = Trim(itemText)
                                        End If
                                        If removeText Then
                                            itemText = Replace(itemText, CStr(GetMessageText(7406)), "")
                                        End If
                                    End If
                                    If itemText <> "" Then
                                        ' Each distinct text is kept once, so equal values share
                                        ' one rank.
                                        If Not keyList.Contains(itemText) Then
                                            keyList.Add(itemText)
                                        End If
                                    End If
                                End If
                            Next
                            ' Nothing to rank: leave before the sheet is changed or screen
                            ' updating is switched off.
                            If keyList.Count = 0 Then
                                Exit Sub
                            End If

                            keys = keyList.ToArray()
                            ExcelHelper.SortStrings(keys, True, False)
                            keyList.Clear()
                            orderIndex = New Dictionary(Of String, Integer)
                            ' Ranks are 1-based in sorted order, e.g. sorted keys {"A","B","C"}
                            ' give A=1, B=2, C=3.
                            For k = 0 To UBound(keys)
                                orderIndex(keys(k)) = k + 1
                            Next
                            lastRow = ExcelHelper.GetLastRow(ws, 0)
                            lastRow = CInt(GetType(Math).InvokeMember(ResourceStrings.StringTable.GetString(82742), System.Reflection.BindingFlags.InvokeMethod Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Static, Nothing, Nothing, New Object() {lastRow, CallByName(dataRange.Rows(dataRange.Rows.Count), ResourceStrings.StringTable.GetString(43732), CallType.Get)}))

                            Dim firstRow As Integer = CInt(CallByName(dataRange.Rows(1), CStr(GetMessageText(43732)), CallType.Get))
                            AddinGlobals.ExcelApp.ScreenUpdating = False
                            ExcelSheetExporter.PrepareRange(dataRange, 0)
                            ' A selection spanning every column puts the helper column first;
                            ' otherwise it goes at the first column of the data.
                            If _selectedRange.Columns.Count = ws.Columns.Count Then
                                helperColumn = 1
                                CallByName(ws.Columns(ResourceStrings.StringTable.GetString(129954)), ResourceStrings.StringTable.GetString(124172), CallType.Method)
                            Else
                                helperColumn = CInt(CallByName(dataRange.Cells(1), ResourceStrings.StringTable.GetString(17022), CallType.Get))
                                CallByName(ws.Columns(helperColumn), CStr(GetMessageText(124172)), CallType.Method)
                            End If
                            ' The helper column sits at or left of the key column, so the key
                            ' column moves one column to the right.
                            keyColumn = keyColumn + 1

                            With ws
                                ' This cleaning must match the first pass exactly, or the texts
                                ' will not be found in orderIndex.
                                For rowIndex = firstRow To lastRow
                                    cellValue = CallByName(.Cells(rowIndex, keyColumn), ResourceStrings.StringTable.GetString(21678), CallType.Get)
                                    If Not ExcelHelper.IsEmptyValue(cellValue) And TypeName(cellValue) <> CStr(GetMessageText(92380)) Then
                                        itemText = CStr(cellValue)
                                        If itemText <> "" Then
                                            If trimText Then
                                                itemText = Trim(itemText)
                                            End If
                                            If removeText Then
                                                itemText = Replace(itemText, ResourceStrings.StringTable.GetString(7406), "")
                                            End If
                                        End If
                                        If itemText <> "" Then
                                            ' Rows whose text has no rank, such as rows past the
                                            ' ranked range, keep a blank helper cell.
                                            If orderIndex.Keys.Contains(itemText) Then
                                                CallByName(.Cells(rowIndex, helperColumn), CStr(GetMessageText(44630)), CallType.Let, orderIndex(itemText))
                                            End If
                                        End If
                                    End If
                                Next

                                ' 1 and 2 are Excel's ascending and descending sort orders.
                                sortOrder = 1
                                helperRange = .Range(.Cells(CallByName(_selectedRange.Rows(1), ResourceStrings.StringTable.GetString(43732), CallType.Get), helperColumn), .Cells(CallByName(_selectedRange.Rows(_selectedRange.Rows.Count), CStr(GetMessageText(43732)), CallType.Get), helperColumn))
                                ' A whole-row selection already contains the helper cells; any
                                ' other selection needs them added to take part in the sort.
                                If AddinGlobals.ExcelApp.Intersect(_selectedRange, helperRange) Is Nothing Then
                                    _selectedRange = AddinGlobals.ExcelApp.Union(_selectedRange, helperRange)
                                End If
                                wb = CType(ws.Parent, Excel.Workbook)
                                ' Select only works on the active workbook and sheet, so both are
                                ' activated first.
                                If wb.FullName <> AddinGlobals.ExcelApp.ActiveWorkbook.FullName Then
                                    DirectCast(wb, Excel._Workbook).Activate()
                                End If
                                DirectCast(ws, Excel._Worksheet).Activate()
                                _selectedRange.Select()
                                If SZ_RadioButton2.Checked Then
                                    sortOrder = 2
                                End If
                                .Sort.SortFields.Clear()
                                .Sort.SortFields.Add(helperRange, , sortOrder)
                                With .Sort
                                    .SetRange(_selectedRange)
                                    ' Every row in the range is sorted; none is treated as a
                                    ' header.
                                    .Header = Excel.XlYesNoGuess.xlNo
                                    .Apply()
                                End With
                                CallByName(ws.Columns(helperColumn), ResourceStrings.StringTable.GetString(38084), CallType.Method)
                                ' Reset so the error handler does not remove another column once
                                ' the helper is gone.
                                helperColumn = 0
                                If wb.FullName <> AddinGlobals.ExcelApp.ActiveWorkbook.FullName Then
                                    DirectCast(wb, Excel._Workbook).Activate()
                                End If
                                DirectCast(ws, Excel._Worksheet).Activate()
                                _selectedRange.Select()
                            End With

                            AddinGlobals.ExcelApp.ScreenUpdating = True
                            ExcelSheetExporter.LogAction(ResourceStrings.StringTable.GetString(184780))
                            ' A form opened while the add-in is not initialized is disposed here.
                            If Not AddinGlobals.IsInitialized Then
                                Me.Dispose()
                            End If
                            MsgBox(GetMessageText(184798), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        Else
                            MsgBox(ResourceStrings.StringTable.GetString(184740), MsgBoxStyle.Information, GetMessageText(380))
                        End If
                    Else
                        MsgBox(ResourceStrings.StringTable.GetString(183760), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    End If
                End If
            Catch ex As Exception
                ' The helper column is removed on failure so the sheet keeps its original columns.
                If helperColumn > 0 Then
                    CallByName(ws.Columns(helperColumn), ResourceStrings.StringTable.GetString(38084), CallType.Method)
                End If
                AddinGlobals.ReportError()
            End Try
        End Sub

    End Class
End Namespace
