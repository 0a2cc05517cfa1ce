Imports Microsoft.Office.Interop

Namespace EXCEL必备工具箱
Partial Public Class CompareRangesForm
    Inherits System.Windows.Forms.Form

    Private Sub 进位比较_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim cellText As String
        Dim keyText As String
        Dim headerRows As Integer
        Dim headerCols As Integer
        Dim firstColumns As Dictionary(Of String, Integer)
        Dim firstRows As Dictionary(Of String, Integer)
        Dim secondColumns As Dictionary(Of String, Integer)
        Dim secondRows As Dictionary(Of String, Integer)
        Dim firstValues(,) As Object
        Dim secondValues(,) As Object
        Dim firstSheet As Excel.Worksheet
        Dim secondSheet As Excel.Worksheet
        Dim rowIndex As Integer
        Dim colIndex As Integer

        Try
            ' Both ranges must be selected before a comparison can run.
            If _cachedRange Is Nothing Then
                MsgBox("请先选择一列单元格。" & vbCrLf & vbCrLf &
                       "此功能用于对选中区域的金额进行““四舍五入到两位小数””后，逐列累加，" & vbCrLf &
                       "再将此列累加值与同列上的所有子项进行比较，以查找和列出出现与其相等子项的列或行。" & vbCrLf &
                       "此功能尤其适用于比较用小写金额逐栏逐行逐一相加，与另行单独计算合计小写金额等场景。", vbInformation, "提示")
                Exit Sub
            End If

            If _fourthRange Is Nothing Then
                MsgBox("请先选择一列单元格。", vbInformation, "提示")
                Exit Sub
            End If

            cellText = ""
            keyText = ""
            headerRows = CInt(FirstNumeric.Value)
            headerCols = CInt(SecondNumeric.Value)

            firstColumns = New Dictionary(Of String, Integer)
            firstRows = New Dictionary(Of String, Integer)
            secondColumns = New Dictionary(Of String, Integer)
            secondRows = New Dictionary(Of String, Integer)

            ' Each range needs at least one data row and one data column beyond the heading rows
            ' and columns.
            If _cachedRange.Rows.Count < headerRows + 1 Or _cachedRange.Columns.Count < headerCols + 1 Then
                MsgBox("第一个区域的行数或列数少于标题行列数。", vbInformation, "提示")
                ' Brings the form back to the front after the message box closes.
                Me.Activate()
                Exit Sub
            End If

            ' The row key is built from the first headerCols cells of each data row and maps to
            ' that row's number within the range.
            For rowIndex = headerRows + 1 To _cachedRange.Rows.Count
                keyText = ""
                For colIndex = 1 To headerCols
                    cellText = CStr(CType(_cachedRange.Cells(rowIndex, colIndex), Excel.Range).Value)
                    ' An empty heading cell stops the run before any cell is recoloured.
                    If cellText = "" Then
                        MsgBox("第一个区域的行标题中有空单元格。", vbInformation, "提示")
                        Me.Activate()
                        Exit Sub
                    End If
                    ' A key is the heading cells joined left to right with no separator, e.g.
                    ' headings "A" and "1" give the key "A1".
                    keyText = keyText & cellText
                    If colIndex = headerCols Then
                        ' The duplicate check runs once the last heading cell has completed the
                        ' key.
                        If firstRows.Keys.Contains(keyText) Then
                            MsgBox("第一个区域的行标题有重复。", vbInformation, "提示")
                            Me.Activate()
                            Exit Sub
                        End If
                        firstRows(keyText) = rowIndex
                    End If
                Next colIndex
            Next rowIndex

            For colIndex = headerCols + 1 To _cachedRange.Columns.Count
                keyText = ""
                For rowIndex = 1 To headerRows
                    cellText = CStr(CType(_cachedRange.Cells(rowIndex, colIndex), Excel.Range).Value)
                    If cellText = "" Then
                        MsgBox("第一个区域的列标题中有空单元格。", vbInformation, "提示")
                        Me.Activate()
                        Exit Sub
                    End If
                    keyText = keyText & cellText
                    If rowIndex = headerRows Then
                        If firstColumns.Keys.Contains(keyText) Then
                            MsgBox("第一个区域的列标题有重复。", vbInformation, "提示")
                            Me.Activate()
                            Exit Sub
                        End If
                        firstColumns(keyText) = colIndex
                    End If
                Next rowIndex
            Next colIndex

            If _fourthRange.Rows.Count < headerRows + 1 Or _fourthRange.Columns.Count < headerCols + 1 Then
                MsgBox("第二个区域的行数或列数少于标题行列数。", vbInformation, "提示")
                Me.Activate()
                Exit Sub
            End If

            For rowIndex = headerRows + 1 To _fourthRange.Rows.Count
                keyText = ""
                For colIndex = 1 To headerCols
                    cellText = CStr(CType(_fourthRange.Cells(rowIndex, colIndex), Excel.Range).Value)
                    If cellText = "" Then
                        MsgBox("第二个区域的行标题中有空单元格。", vbInformation, "提示")
                        Me.Activate()
                        Exit Sub
                    End If
                    keyText = keyText & cellText
                    If colIndex = headerCols Then
                        If secondRows.Keys.Contains(keyText) Then
                            MsgBox("第二个区域的行标题有重复。", vbInformation, "提示")
                            Me.Activate()
                            Exit Sub
                        End If
                        secondRows(keyText) = rowIndex
                    End If
                Next colIndex
            Next rowIndex

            For colIndex = headerCols + 1 To _fourthRange.Columns.Count
                keyText = ""
                For rowIndex = 1 To headerRows
                    cellText = CStr(CType(_fourthRange.Cells(rowIndex, colIndex), Excel.Range).Value)
                    If cellText = "" Then
                        MsgBox("第二个区域的列标题中有空单元格。", vbInformation, "提示")
                        Me.Activate()
                        Exit Sub
                    End If
                    keyText = keyText & cellText
                    If rowIndex = headerRows Then
                        If secondColumns.Keys.Contains(keyText) Then
                            MsgBox("第二个区域的列标题有重复。", vbInformation, "提示")
                            Me.Activate()
                            Exit Sub
                        End If
                        secondColumns(keyText) = colIndex
                    End If
                Next rowIndex
            Next colIndex

            ' Value returns a 1-based array covering the whole range, so the range-relative row
            ' and column numbers stored in the dictionaries index it directly.
            firstValues = _cachedRange.Value
            secondValues = _fourthRange.Value

            firstSheet = _cachedRange.Parent
            secondSheet = _fourthRange.Parent

            ' Clears the fill on the data area of both tables so marks from an earlier run do not
            ' remain. Heading cells keep their fill.
            firstSheet.Range(_cachedRange.Cells(headerRows + 1, headerCols + 1), _cachedRange.Cells(_cachedRange.Rows.Count, _cachedRange.Columns.Count)).Interior.ColorIndex = Excel.XlColorIndex.xlColorIndexNone
            secondSheet.Range(_fourthRange.Cells(headerRows + 1, headerCols + 1), _fourthRange.Cells(_fourthRange.Rows.Count, _fourthRange.Columns.Count)).Interior.ColorIndex = Excel.XlColorIndex.xlColorIndexNone

            ' Stops screen redraws while cells are coloured one at a time.
            ExcelExport.AddinGlobals.ExcelApplication.ScreenUpdating = False

            ' The mode is chosen by the exact button caption. If neither caption matches, the run
            ' only clears the old marks.
            If sender.Text = "《自动比较与标记》" Then
                For Each colKey As String In firstColumns.Keys
                    If secondColumns.Keys.Contains(colKey) Then
                        For Each rowKey As String In firstRows.Keys
                            If secondRows.Keys.Contains(rowKey) Then
                                ' Values are compared as text, so the number 1 and the text "1"
                                ' match, and two empty cells count as equal.
                                If CStr(firstValues(firstRows(rowKey), firstColumns(colKey))) = CStr(secondValues(secondRows(rowKey), secondColumns(colKey))) Then
                                    _cachedRange.Cells(firstRows(rowKey), firstColumns(colKey)).Interior.Color = ColorTranslator.ToOle(ColorLabel.BackColor)
                                    _fourthRange.Cells(secondRows(rowKey), secondColumns(colKey)).Interior.Color = ColorTranslator.ToOle(ColorLabel.BackColor)
                                End If
                            End If
                        Next rowKey
                    End If
                Next colKey
            End If

            ' ColorLabel marks differing values in the first table and columns found in only one
            ' table. tYS marks rows found in only one table and differing values in the second
            ' table.
            If sender.Text = "《比较差异与标记》" Then
                For Each colKey As String In firstColumns.Keys
                    If Not secondColumns.Keys.Contains(colKey) Then
                        firstSheet.Range(_cachedRange.Cells(headerRows + 1, firstColumns(colKey)), _cachedRange.Cells(_cachedRange.Rows.Count, firstColumns(colKey))).Interior.Color = ColorTranslator.ToOle(ColorLabel.BackColor)
                    Else
                        For Each rowKey As String In firstRows.Keys
                            If Not secondRows.Keys.Contains(rowKey) Then
                                ' Only cells under shared columns are reached here. Cells under
                                ' first-only columns were already coloured as whole columns.
                                _cachedRange.Cells(firstRows(rowKey), firstColumns(colKey)).Interior.Color = ColorTranslator.ToOle(tYS.BackColor)
                            ElseIf CStr(firstValues(firstRows(rowKey), firstColumns(colKey))) <> CStr(secondValues(secondRows(rowKey), secondColumns(colKey))) Then
                                _cachedRange.Cells(firstRows(rowKey), firstColumns(colKey)).Interior.Color = ColorTranslator.ToOle(ColorLabel.BackColor)
                                _fourthRange.Cells(secondRows(rowKey), secondColumns(colKey)).Interior.Color = ColorTranslator.ToOle(tYS.BackColor)
                            End If
                        Next rowKey
                    End If
                Next colKey

                ' This pass only marks what exists solely in the second table. Differing shared
                ' cells were already coloured in both tables above.
                For Each colKey As String In secondColumns.Keys
                    If Not firstColumns.Keys.Contains(colKey) Then
                        secondSheet.Range(_fourthRange.Cells(headerRows + 1, secondColumns(colKey)), _fourthRange.Cells(_fourthRange.Rows.Count, secondColumns(colKey))).Interior.Color = ColorTranslator.ToOle(ColorLabel.BackColor)
                    Else
                        For Each rowKey As String In secondRows.Keys
                            If Not firstRows.Keys.Contains(rowKey) Then
                                _fourthRange.Cells(secondRows(rowKey), secondColumns(colKey)).Interior.Color = ColorTranslator.ToOle(tYS.BackColor)
                            End If
                        Next rowKey
                    End If
                Next colKey
            End If

            ExcelExport.AddinGlobals.ExcelApplication.ScreenUpdating = True

        Catch ex As Exception
            ExcelExport.AddinGlobals.ExcelApplication.ScreenUpdating = True
            MsgBox(ex.Message, vbCritical, "提示")
        End Try

    End Sub

End Class
End Namespace
