Imports EXCELIns = Microsoft.Office.Interop.Excel
Imports ExcelExport

Namespace EXCEL必备工具箱
Partial Public Class ZhwyDialog
    Inherits System.Windows.Forms.Form

    Private Sub 导出工作簿和工作表信息(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click
        Dim sheet As EXCELIns.Worksheet = Nothing
        Try
            AddinGlobals.ExcelApp.ScreenUpdating = False
            AddinGlobals.ExcelApp.Workbooks.Add()
            ' Workbooks.Add activates the new workbook, so ActiveSheet is its first sheet here.
            Dim firstSheet As EXCELIns.Worksheet = CType(AddinGlobals.ExcelApp.ActiveSheet, EXCELIns.Worksheet)
            FormatWorksheet(firstSheet)
            firstSheet.Name = CStr(GetStringResource(678584))
            ' Sheets.Add activates the sheet it creates, so the next ActiveSheet read returns the
            ' added sheet rather than the first one.
            AddinGlobals.ExcelApp.Sheets.Add(After:=firstSheet)
            firstSheet = CType(AddinGlobals.ExcelApp.ActiveSheet, EXCELIns.Worksheet)
            sheet = firstSheet
            sheet.Name = ResourceStrings.StringTable.GetString(678612)

            sheet.Range(ResourceStrings.StringTable.GetString(17648)).Value = ResourceStrings.StringTable.GetString(201774)
            sheet.Range(ResourceStrings.StringTable.GetString(32484)).Value = ResourceStrings.StringTable.GetString(11460)
            sheet.Range(GetStringResource(10812)).Value = ResourceStrings.StringTable.GetString(115854)

            sheet.Range(ResourceStrings.StringTable.GetString(17668)).Value = 10000
            sheet.Range(GetStringResource(17676)).Value = GetStringResource(678624)
            ' CDate parses with the current culture, so the same date text can give a different
            ' date or throw on another locale.
            sheet.Range(ResourceStrings.StringTable.GetString(11032)).Value = CDate(ResourceStrings.StringTable.GetString(678636))

            sheet.Range(GetStringResource(17864)).Value = 5000
            sheet.Range(GetStringResource(17872)).Value = ResourceStrings.StringTable.GetString(678656)
            sheet.Range(ResourceStrings.StringTable.GetString(17880)).Value = CDate(CStr(GetStringResource(678668)))

            sheet.Range(GetStringResource(17960)).Value = -794
            sheet.Range(ResourceStrings.StringTable.GetString(17968)).Value = GetStringResource(678690)
            sheet.Range(GetStringResource(17976)).Value = CDate(CStr(GetStringResource(678698)))

            sheet.Range(ResourceStrings.StringTable.GetString(18056)).Value = -3600
            sheet.Range(ResourceStrings.StringTable.GetString(18064)).Value = ResourceStrings.StringTable.GetString(678690)
            sheet.Range(GetStringResource(18072)).Value = CDate(ResourceStrings.StringTable.GetString(678720))

            sheet.Rows.RowHeight = 25
            sheet.Columns.ColumnWidth = 10
            ' Column 2 is set after the all-columns width of 10, so it keeps its own width of 20.
            sheet.Columns(2).ColumnWidth = 20
            ' CallByName resolves the property name at run time; an unknown name throws and
            ' reaches the Catch.
            CallByName(sheet.Columns(1), CStr(GetStringResource(80872)), CallType.Let, GetStringResource(78058))
            CallByName(sheet.Rows(1), CStr(GetStringResource(37132)), CallType.Let, EXCELIns.Constants.xlCenter)
            CallByName(CallByName(sheet.Rows(1), ResourceStrings.StringTable.GetString(45356), CallType.Get), ResourceStrings.StringTable.GetString(45368), CallType.Let, True)

            sheet = Nothing
            AddinGlobals.ExcelApp.ScreenUpdating = True
        Catch ex As Exception
            ' On failure, ScreenUpdating is not restored by the line above it, so recovery is left
            ' to this call.
            AddinGlobals.RestoreExcelState()
        End Try
    End Sub
End Class
End Namespace
