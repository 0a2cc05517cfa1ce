Imports Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Public Class CustomSortForm
    Inherits System.Windows.Forms.Form

    '自定义排序

    Private _columnRange As Range

    Private Sub RunButtonClick(sender As Object, e As EventArgs)
        Dim selres As Range = Nothing
        Try
            MethodCaller.ApplyAction(Me, MethodCaller.Hide)
            Dim objRange As Object = Nothing
            ' Type 8 makes Excel's InputBox return a cell reference as a Range.
            objRange = AppContext.ErrorReporter.ExcelApp.InputBox(StringResources.StringResources.GetString(183572), StringResources.StringResources.GetString(380), , , , , , 8)
            MethodCaller.ApplyAction(Me, MethodCaller.Show)
            If TextConverter.ToText(objRange, TextConverter.TypeNameOp) <> CStr(GetMessageText(8906)) Then
                Exit Sub
            End If

            selres = objRange
            ' Only the first area and its first column are kept.
            selres = selres.Areas(1)
            selres = selres.Columns(1)
            Dim x As Worksheet = selres.Parent
            ' Trims a whole-column pick to the used area; no overlap gives Nothing.
            selres = AppContext.ErrorReporter.ExcelApp.Intersect(selres, x.UsedRange)

            If selres Is Nothing Then
                MsgBox(StringResources.StringResources.GetString(183644), MsgBoxStyle.Information, GetMessageText(380))
                _pendingRange = Nothing
                NameTextSetter.Bind(GetFirstSeriesBox(Me), "", NameTextSetter.Text)
                Exit Sub
            End If

            ' A single-row column is refused, as is an empty one above.
            If GetRangeCount(selres.Rows) <= 1 Then
                MsgBox(StringResources.StringResources.GetString(183702), MsgBoxStyle.Information, StringResources.StringResources.GetString(380))
                _pendingRange = Nothing
                NameTextSetter.Bind(GetFirstSeriesBox(Me), "", NameTextSetter.Text)
                Exit Sub
            End If

            ' Rebuilt from the untrimmed selection, so the address shown is the picked first
            ' column rather than its overlap with the used range.
            _columnRange = objRange
            _columnRange = _columnRange.Areas(1)
            _columnRange = _columnRange.Columns(1)
            NameTextSetter.Bind(CG_Tseries2, _columnRange.Address(False, False, XlReferenceStyle.xlA1), NameTextSetter.Text)
        Catch ex As Exception
            AddinGlobals.RestoreExcelState()
        End Try
    End Sub
End Class
End Namespace
