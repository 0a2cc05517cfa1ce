Imports Excel = Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Tools

' ToolboxForm4's hide-sheets tab (隐藏工作表; the ribbon's CzDialog opens the form), on the add-in
' started as Excel starts it.
Public Class HideSheetsTests
    Implements IDisposable

    Private ReadOnly app As New Excel.Application

    Public Sub New()
        AddInLoader.Start(app, IO.Path.GetDirectoryName(GetType(HideSheetsTests).Assembly.Location))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        AddInLoader.Shutdown()
    End Sub

    <Fact>
    Public Sub StartOnTheHideTabAsksForTheWorkbooksAndStopsWhenCancelled()
        Dim ws As Excel.Worksheet = app.Workbooks.Add().Worksheets(1)
        ExcelExport.AddinGlobals.LastSheetName = "registered"   ' tests start behind the licence gate
        Dim f As New EXCEL必备工具箱.ToolboxForm4()
        f.Show()
        f.TabControl1.SelectedTab = f.T5
        f.YC_text.Text = ws.Name
        f.YC_RadioFold.Checked = True
        FormDialogs.Press(f, f.Button1)
        ' The folder picker was shown and cancelled: the job leaves False and hides nothing.
        Assert.Equal("Boolean", TypeName(ExcelExport.AddinGlobals.SelectionCache))
        Assert.Equal(Excel.XlSheetVisibility.xlSheetVisible, CType(ws.Visible, Excel.XlSheetVisibility))
    End Sub
End Class
