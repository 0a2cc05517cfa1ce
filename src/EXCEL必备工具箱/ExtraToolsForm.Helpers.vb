Namespace EXCEL必备工具箱
    ' The members its jobs call under names no piece holds.
    Partial Public Class ExtraToolsForm

        ' The error handler, as the jobs' Catch blocks call it.
        Private Shared Sub RunStartup()
            ExcelExport.AddinGlobals.ReportError()
        End Sub

        ' Names the job's undo step, as the other jobs do with WriteStatus/RegisterUndo.
        Private Shared Sub LogText(ByVal caption As String)
            SheetExport.ExcelSheetExporter.CommitBackup(caption)
        End Sub

        ' The form's working state (SetWorkingState), as the jobs end it.
        Private Sub RefreshForm(ByVal busy As Boolean)
            SetWorkingState(busy)
        End Sub

        Private Sub SetBusy(ByVal busy As Boolean)
            SetWorkingState(busy)
        End Sub

        ' Excel's standard font (Application.StandardFont), which the new workbook's cells take.
        Private Shared Function LoadDefaultValue() As String
            Dim app As Object = ExcelExport.AddinGlobals.ExcelApp
            Return CStr(app.StandardFont)
        End Function

        ' The column letters of a whole-column address, one per column: "C:C,E:F" gives "C,E,F".
        Private Shared Function LookupSettingValue(ByVal address As String) As String
            Dim letters As New List(Of String)
            For Each area As String In address.Split(","c)
                Dim ends As String() = area.Split(":"c)
                For c As Integer = Validation.ExcelHelper.ColumnLettersToIndex(ends(0)) To Validation.ExcelHelper.ColumnLettersToIndex(ends(ends.Length - 1))
                    letters.Add(Validation.ExcelHelper.ColumnIndexToLetters(c))
                Next
            Next
            Return String.Join(",", letters)
        End Function
    End Class
End Namespace
