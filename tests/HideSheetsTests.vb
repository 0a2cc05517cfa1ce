Imports Excel = Microsoft.Office.Interop.Excel

' ToolboxForm4's hide-sheets tab (隐藏工作表; the ribbon's CzDialog opens the form).
Public Class HideSheetsTests

    ' The application the add-in holds, set once for all tests (see StatementImportTests).
    Private Shared ReadOnly app As Excel.Application = StartedApplication()

    Private Shared Function StartedApplication() As Excel.Application
        If ExcelAddInHost.AddInHost.ThisAddIn Is Nothing Then ExcelAddInHost.AddInHost.ThisAddIn = New StatementImportTests.AddInHolder With {.Application = New Excel.Application}
        Return ExcelAddInHost.AddInHost.ThisAddIn.Application
    End Function

    <Fact>
    Public Sub StartOnTheHideTabAsksForTheWorkbooksAndStopsWhenCancelled()
        Dim ws As Excel.Worksheet = app.Workbooks.Add().Worksheets(1)
        Dim f As New EXCEL必备工具箱.ToolboxForm4()
        f.Show()
        f.TabControl1.SelectedTab = f.T5
        f.YC_text.Text = ws.Name
        f.YC_RadioFold.Checked = True
        FormDialogs.Press(f, f.Button1)
        ' The folder picker was shown and cancelled: the job leaves False and hides nothing.
        Assert.Equal("Boolean", TypeName(ExcelExport.AddinGlobals.SelectionCache))
        Assert.Equal(Excel.XlSheetVisibility.xlSheetVisible, CType(ws.Visible, Excel.XlSheetVisibility))
        f.Dispose()
        ws.Parent.Close(False)
    End Sub
End Class
