Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class CompareRangesForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Collects the distinct values of each range, then writes the values found only in the
        ''' first range to the chosen column and those found only in the second range to the column
        ''' on its right.
        ''' </summary>
        Private Sub ExtractUniqueValues(sender As Object, e As EventArgs)
            Try

                If _firstRange Is Nothing Then
                    MsgBox("", MsgBoxStyle.Critical, "")
                    Return
                End If

                If _secondRange Is Nothing Then
                    MsgBox("没有选择任何单元格？", MsgBoxStyle.Critical, "")
                    Return
                End If

                Dim ws1 As Excel.Worksheet = _firstRange.Parent
                Dim ws2 As Excel.Worksheet = _secondRange.Parent
                ' Limiting to the used range keeps whole-column selections from reading every
                ' empty row. Intersect returns Nothing when the two do not overlap.
                _firstRange = ExcelExport.AddinGlobals.ExcelApp.Intersect(Validation.ExcelHelper.GetUsedCellRange(ws1, True), _firstRange)
                If _firstRange Is Nothing Then
                    MsgBox("", MsgBoxStyle.Information, "")
                    Return
                End If

                _secondRange = ExcelExport.AddinGlobals.ExcelApp.Intersect(Validation.ExcelHelper.GetUsedCellRange(ws2, True), _secondRange)
                If _secondRange Is Nothing Then
                    MsgBox("", MsgBoxStyle.Information, "")
                    Return
                End If

                '主代码开始
                Dim Columns As New List(Of Object)()
                Dim NewHEAD As New List(Of Object)()

                ' The form is hidden so the user can click a cell on the sheet while the InputBox
                ' is open.
                Me.Hide()

                Dim app As Excel.Application = ExcelExport.AddinGlobals.ExcelApp
                Dim FirstCell As Excel.Range = Nothing
                Dim HEADER As Object = Nothing
                ' Type 8 makes the InputBox return a Range.
                Dim x As Object = app.InputBox("", "", app.ActiveCell.Address(ReferenceStyle:=Excel.XlReferenceStyle.xlA1), Type:=8)
                If TypeName(x) <> "" Then
                    Me.Show()
                    Return
                End If

                FirstCell = x
                ' Only the top-left cell of the picked range is used as the anchor.
                FirstCell = FirstCell.Cells(1)
                If CBool(CallByName(FirstCell.Parent, "", CallType.Get)) Then
                    MsgBox("", MsgBoxStyle.Information, "")
                    Me.Show()
                    Return
                End If

                Dim TargetSheet As Excel.Worksheet = FirstCell.Parent

                Dim Arr As Object(,)
                Dim ROw As Integer, col As Integer

                For Each rg As Excel.Range In _firstRange.Areas
                    ' A single-cell Value is a scalar, not an array, so it is placed at index
                    ' (1,1) to match the 1-based array a multi-cell Value returns.
                    ReDim Arr(rg.Rows.Count, rg.Columns.Count)
                    If rg.Rows.Count = 1 AndAlso rg.Columns.Count = 1 Then
                        '赋值
                        Arr(1, 1) = rg.Value
                    Else
                        Arr = rg.Value
                    End If

                    For ROw = 1 To UBound(Arr, 1)
                        For col = 1 To UBound(Arr, 2)
                            ' Blank cells come back as Nothing and are never counted as values.
                            If Arr(ROw, col) IsNot Nothing Then
                                HEADER = Validation.ExcelHelper.ReadCellValue(Arr(ROw, col), True, False)
                                ' This keeps the first-seen order and drops duplicates. Contains
                                ' scans the list, so 1,000 distinct values cost up to about
                                ' 500,000 comparisons.
                                If Not Columns.Contains(HEADER) Then Columns.Add(HEADER)
                            End If
                        Next
                    Next
                Next

                For Each rg As Excel.Range In _secondRange.Areas
                    ReDim Arr(rg.Rows.Count, rg.Columns.Count)
                    If rg.Rows.Count = 1 AndAlso rg.Columns.Count = 1 Then
                        '赋值
                        Arr(1, 1) = rg.Value
                    Else
                        Arr = rg.Value
                    End If

                    For ROw = 1 To UBound(Arr, 1)
                        For col = 1 To UBound(Arr, 2)
                            If Arr(ROw, col) IsNot Nothing Then
                                HEADER = Validation.ExcelHelper.ReadCellValue(Arr(ROw, col), True, False)
                                If Not NewHEAD.Contains(HEADER) Then NewHEAD.Add(HEADER)
                            End If
                        Next
                    Next
                Next

                Dim FirstOnly As New List(Of Object)()
                Dim HEADERs As New List(Of Object)()

                ' For example, first {A,B,C} and second {B,D} give {A,C} here and {D} below.
                For Each HEADER In Columns
                    If Not NewHEAD.Contains(HEADER) Then FirstOnly.Add(HEADER)
                Next

                For Each HEADER In NewHEAD
                    If Not Columns.Contains(HEADER) Then HEADERs.Add(HEADER)
                Next

                SheetExport.ExcelSheetExporter.BackupRangeForUndo(FirstCell, 0)

                FirstCell.Offset(1, 0).Value = ""
                FirstCell.Offset(1, 1).Value = ""

                FirstCell.EntireColumn.ColumnWidth = 20
                FirstCell.Offset(0, 1).EntireColumn.ColumnWidth = 20

                Dim ValueArr As Object()
                ' Resize(0) raises an error, so an empty result writes nothing.
                If FirstOnly.Count > 0 Then
                    ValueArr = FirstOnly.ToArray()
                    FirstCell.Offset(2, 0).Resize(FirstOnly.Count).Value = Validation.ExcelHelper.ToTwoDimensionalArray(ValueArr)
                End If

                If HEADERs.Count > 0 Then
                    ValueArr = HEADERs.ToArray()
                    FirstCell.Offset(2, 1).Resize(HEADERs.Count).Value = Validation.ExcelHelper.ToTwoDimensionalArray(ValueArr)
                End If

                SheetExport.ExcelSheetExporter.fhin9bkZbia("")

                app = Nothing
                Me.Show()

            Catch ex As Exception
                ' The form was hidden earlier, so it is shown again on any failure.
                Me.Show()
                ' Error 424 is passed over silently. Any other error goes to the shared handler.
                If Err.Number <> 424 Then
                    ExcelExport.AddinGlobals.ReportError()
                End If
            End Try
        End Sub

    End Class
End Namespace
