Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Public Class ConsolidateWorkbooksForm

    Public WithEvents QCGS As System.Windows.Forms.CheckBox
    Public WithEvents cWJJ As System.Windows.Forms.CheckBox
    Public WithEvents Czml As System.Windows.Forms.CheckBox
    Public WithEvents oSZrow As System.Windows.Forms.NumericUpDown
    Public WithEvents oSZcol As System.Windows.Forms.TextBox

    Private _cancelRequested As Boolean

    Friend Shared Function GetCheck1(ByVal form As Object) As Object
        Return DirectCast(form, ConsolidateWorkbooksForm).Check1.Checked
    End Function

    Friend Shared Function GetConfirmCheck(ByVal form As Object) As Object
        Return DirectCast(form, ConsolidateWorkbooksForm).cWJJ.Checked
    End Function

    Friend Shared Function GetOptionCheck(ByVal form As Object) As Object
        Return DirectCast(form, ConsolidateWorkbooksForm).QCGS.Checked
    End Function

    Friend Shared Function GetProgressValue(ByVal form As Object) As Object
        Return DirectCast(form, 进度).JD1
    End Function

    ''' <summary>
    ''' True when the text is a cell or range address of the active sheet.
    ''' </summary>
    Private Shared Function DzTEST(ByVal text As String) As Boolean
        Try
            Return CType(ExcelExport.AddinGlobals.ExcelApp.ActiveSheet, Excel.Worksheet).Range(text) IsNot Nothing
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Shared Function CheckWorkbookState(ByVal value As Object) As Boolean
        Return Validation.ExcelHelper.IsErrorValue(value)
    End Function

    Private Shared Function ReadCellValue(ByVal rng As Excel.Range) As Object
        Return Validation.ExcelHelper.ReadCellValue(rng.Value)
    End Function

    Private Shared Function ToStringArray(ByVal list As List(Of String)) As String()
        Return list.ToArray()
    End Function

    Private Shared Function GetIntListCount(ByVal list As Object) As Integer
        Return DirectCast(list, ICollection).Count
    End Function

    Private Shared Function IsSheetProtected(ByVal sheet As Excel.Worksheet) As Boolean
        Return sheet.ProtectContents
    End Function

    Private Shared Sub RefreshSheets()
        ExcelExport.AddinGlobals.ReportError()
    End Sub

    Private Shared Sub SetSplitColumn(ByVal window As Object, ByVal column As Integer)
        DirectCast(window, Excel.Window).SplitColumn = column
    End Sub

    Private Shared Function GetWorkbookCount(ByVal workbooks As Object) As Integer
        Return DirectCast(workbooks, Excel.Workbooks).Count
    End Function

    Private Shared Function GetSheetCount(ByVal sheets As Object) As Integer
        Return DirectCast(sheets, Excel.Sheets).Count
    End Function

    Private Shared Function GetRangeCount(ByVal rng As Object) As Integer
        Return DirectCast(rng, Excel.Range).Count
    End Function

End Class
End Namespace
