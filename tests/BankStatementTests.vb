Imports Excel = Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Tools

' The bank-statement import (the ribbon's ZhwyDialog: ToolboxForm44 with its ZHWYDZD piece), on the
' add-in started as Excel starts it.
Public Class BankStatementTests
    Implements IDisposable

    Private ReadOnly app As New Excel.Application

    Public Sub New()
        AddInLoader.Start(app, IO.Path.GetDirectoryName(GetType(BankStatementTests).Assembly.Location))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        AddInLoader.Shutdown()
    End Sub

    <Fact>
    Public Sub ImportOfTheActiveStatementMakesTheResultWorkbook()
        Dim ws As Excel.Worksheet = app.Workbooks.Add().Worksheets(1)
        ws.Range("A1").Value = "日期" : ws.Range("B1").Value = "摘要" : ws.Range("C1").Value = "金额"
        ws.Range("A2").Value = 20240105 : ws.Range("B2").Value = 1 : ws.Range("C2").Value = 100
        ws.Range("A3").Value = 20240107 : ws.Range("B3").Value = 2 : ws.Range("C3").Value = -30
        Dim f As New EXCEL必备工具箱.ToolboxForm44()
        ' One layout as the preset editor keeps it: header row, date, summary, mode 1 (one signed amount column).
        Dim part = ResourceStrings.StringTable.GetString(117564), col = ResourceStrings.StringTable.GetString(117572)
        f.SettingValues("Bank") = String.Join(part, {"1", "A" & col & "日期", "B" & col & "摘要", "1", "", "C" & col & "金额", ""})
        f.ComYH.Text = "Bank"
        f.RadioButton3.Checked = True
        FormDialogs.Press(f, f.Button1)
        ' The statement's rows were read and the result workbook made; writing it stops at a hidden address.
        Assert.Equal(2, app.Workbooks.Count)
        Assert.Equal(-30, CInt(ws.Range("C3").Value))
    End Sub
End Class
