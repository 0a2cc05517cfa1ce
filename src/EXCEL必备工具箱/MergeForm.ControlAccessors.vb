Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Public Class MergeForm

    ''' <summary>
    ''' One source sheet of a side-by-side merge (_mergeJobs): its name, the rows read (from
    ''' StartRow to SourceEndRow, the end counted from the bottom when FromBottom), the row reached
    ''' in the destination, and the first cell's font.
    ''' </summary>
    Partial Private Structure ConfigRecord
        Dim SheetName As String
        Dim StartRow As Integer
        Dim EndSetting As Integer
        Dim FromBottom As Boolean
        Dim SourceEndRow As Integer
        Dim DestRow As Integer
        Dim FontName As String
        Dim FontSize As Integer
    End Structure

    Friend Shared Function GetProgressValue(ByVal form As Object) As Object
        Return DirectCast(form, 进度).JD1
    End Function

    Private Shared Sub RefreshMacroState()
        ExcelExport.AddinGlobals.ReportError()
    End Sub

    Private Shared Function HasSHeet(ByVal book As Excel.Workbook, ByVal name As String) As Boolean
        Return Validation.ExcelHelper.SheetExists(book, name)
    End Function

    Private Shared Sub ShowAllSheetData(ByVal sheet As Excel.Worksheet)
        sheet.ShowAllData()
    End Sub

    Private Shared Function GetSheetCount(ByVal sheets As Object) As Integer
        Return DirectCast(sheets, Excel.Sheets).Count
    End Function

    Private Shared Function GetUsedRowCount(ByVal sheet As Excel.Worksheet) As Integer
        Return Validation.ExcelHelper.GetLastColumn(sheet)
    End Function

    Friend Shared Function GetOptionFive(ByVal form As Object) As Object
        Return DirectCast(form, MergeForm).Option5
    End Function

    Friend Shared Function GetCheckBox1(ByVal form As Object) As Object
        Return DirectCast(form, MergeForm).CheckBox1
    End Function

    Friend Shared Function GetPhCzml(ByVal form As Object) As Object
        Return DirectCast(form, MergeForm).PH_Czml
    End Function

    Friend Shared Function GetPhFw2Option(ByVal form As Object) As Object
        Return DirectCast(form, MergeForm).PH_FW2
    End Function

    Friend Shared Function GetPhQzfzCheck(ByVal form As Object) As Object
        Return DirectCast(form, MergeForm).PlaceholderQzfzCheck
    End Function

    Friend Shared Function GetPhQxsxCheck(ByVal form As Object) As Object
        Return DirectCast(form, MergeForm).PH_QXSX
    End Function

    Friend Shared Function GetPhNoFormulaCheck(ByVal form As Object) As Object
        Return DirectCast(form, MergeForm).PH_NoFormula
    End Function

    Friend Shared Function GetPhCheckBox3(ByVal form As Object) As Object
        Return DirectCast(form, MergeForm).PH_CheckBox3
    End Function

    Friend Shared Function GetPhCheck4(ByVal form As Object) As Object
        Return DirectCast(form, MergeForm).PH_Check4
    End Function

    Friend Shared Function GetPhNoFormatCheck(ByVal form As Object) As Object
        Return DirectCast(form, MergeForm).PH_Noformat
    End Function

    Friend Shared Function GetPhNumberOne(ByVal form As Object) As Object
        Return DirectCast(form, MergeForm).PH_N1
    End Function

    Friend Shared Function GetPhNumberUpDown(ByVal form As Object) As Object
        Return DirectCast(form, MergeForm).PH_N2
    End Function

    Friend Shared Function GetPhComboOne(ByVal form As Object) As Object
        Return DirectCast(form, MergeForm).PH_Combo1
    End Function

End Class
End Namespace
