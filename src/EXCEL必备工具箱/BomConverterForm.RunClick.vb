Namespace EXCEL必备工具箱
Partial Public Class BomConverterForm
    Inherits Form

    Private Sub OnRunClick(sender As Object, e As EventArgs)
        Dim ConstStr_BOMAfirstCell As Object
        Try
            ' Cleared first so that any early exit leaves no range from an earlier click.
            _dataRange = Nothing
            If TypeName(ExcelExport.AddinGlobals.ExcelApp.Selection) <> ResourceStrings.StringTable.GetString(8906) Then Exit Sub
            _dataRange = Validation.ExcelHelper.GetSelectedRange(True)
            If _dataRange Is Nothing Then
                MsgBox(ResourceStrings.StringTable.GetString(21592), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                Exit Sub
            End If
            '不能选多行
            If _dataRange.Areas.Count > 1 Then
                MsgBox(BoxInt(20854), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                Exit Sub
            End If
            ' The range needs at least a header plus one more row and column. A 1×N or N×1
            ' selection is rejected.
            If GetRangeCount(_dataRange.Rows) < 2 OrElse GetRangeCount(_dataRange.Columns) < 2 Then
                MsgBox(ResourceStrings.StringTable.GetString(21630), MsgBoxStyle.Information, BoxInt(380))
                Exit Sub
            End If
            ConstStr_BOMAfirstCell = Validation.ExcelHelper.ReadCellValue(CallByName(_dataRange.Cells(1), ResourceStrings.StringTable.GetString(21678), CallType.Get), False, False)
            If IsEmptyRange(ConstStr_BOMAfirstCell) Then
                MsgBox(ResourceStrings.StringTable.GetString(21692), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                Exit Sub
            End If
            If RadioButton1.Checked Then
                If MsgBox(CStr(BoxInt(21742)) & CStr(ConstStr_BOMAfirstCell) & ResourceStrings.StringTable.GetString(21774), MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then
                    Exit Sub
                End If
                FillSheetFromXml(CStr(ConstStr_BOMAfirstCell))
            End If
            If GetRadioButton2(Me).Checked Then
                If CStr(ConstStr_BOMAfirstCell) <> ResourceStrings.StringTable.GetString(21820) Then
                    MsgBox(ResourceStrings.StringTable.GetString(21826) & CStr(ConstStr_BOMAfirstCell) & ResourceStrings.StringTable.GetString(21886), MsgBoxStyle.Information, BoxInt(380))
                    Exit Sub
                End If
                ' This branch reads the name from the second cell, after the first cell has
                ' matched the fixed header.
                ConstStr_BOMAfirstCell = Validation.ExcelHelper.ReadCellValue(CallByName(_dataRange.Cells(2), CStr(BoxInt(21678)), CallType.Get), False, False)
                If ConstStr_BOMAfirstCell Is Nothing OrElse ConstStr_BOMAfirstCell = "" Then
                    MsgBox(ResourceStrings.StringTable.GetString(21908), MsgBoxStyle.Information, BoxInt(380))
                    Exit Sub
                End If
                If MsgBox(ResourceStrings.StringTable.GetString(21998) & CStr(ConstStr_BOMAfirstCell) & CStr(BoxInt(21774)), MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then
                    Exit Sub
                End If
                GenerateBomSheet(CStr(ConstStr_BOMAfirstCell))
            End If
        Catch ex As Exception
            ' Errors are reported here, and the screen and notification state is restored.
            ExcelExport.AddinGlobals.RestoreExcelState()
            MsgBox(ex.Message, MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(380))
        End Try
    End Sub

    Public Function Sort二维数组(ByRef Arr(,) As Object, Optional RealRowCount As Integer = 0) As Object(,)
        Dim sortedArr(,) As Object = Nothing
        Try
            ' A RealRowCount of 0 means all rows. Rows past RealRowCount are left out of the
            ' result, so the returned array can be shorter than Arr.
            If RealRowCount = 0 Then RealRowCount = UBound(Arr, 1) + 1
            Dim keyValuePairs As New Dictionary(Of Object, Object)
            For i As Integer = 0 To RealRowCount - 1
                keyValuePairs(i) = Arr(i, 0)
            Next
            ' Keys are row indices and values are first-column cells. OrderBy is stable, so rows
            ' with equal keys keep their order. For example, first column {3, 1, 2} gives row
            ' order 1, 2, 0.
            Dim sortedDict = keyValuePairs.OrderBy(Function(x) x.Value).ToDictionary(Function(x) x.Key, Function(y) y.Value)
            ReDim sortedArr(0 To RealRowCount - 1, 0 To UBound(Arr, 2))
            Dim CurItemKey As Integer
            For originalIndex1 As Integer = 0 To RealRowCount - 1
                CurItemKey = sortedDict.Keys.ElementAtOrDefault(originalIndex1)

                For originalIndex2 As Integer = 0 To UBound(Arr, 2)
                    ' Every column of the source row is copied, so whole rows move together.
                    sortedArr(originalIndex1, originalIndex2) = Arr(CurItemKey, originalIndex2)
                Next
            Next
        Catch ex As Exception
            ' If sorting fails, the exception is passed on to the caller.
            Throw
        End Try
        Return sortedArr
    End Function

    Private Sub OnFormShown(sender As Object, e As EventArgs)
        If _actionPending Then Exit Sub
        If CBool(CallByName(sender, CStr(BoxInt(22030)), CallType.Get)) Then
            GetRadioButton1(Me).Enabled = True
        End If
    End Sub
End Class
End Namespace
