Imports System.Windows.Forms
Imports Microsoft.Office.Core
Imports Microsoft.Office.Tools
Imports Excel = Microsoft.Office.Interop.Excel

' ThisAddIn's jobs. Each test runs in its own application domain, as a new Excel process would: a new
' stand-in Excel with a workbook, and the add-in started from AddIn.dll as the host example starts it.
Public Class AddInTests
    Friend Shared Sub InNewExcel(body As CrossAppDomainDelegate)
        Dim domain = AppDomain.CreateDomain("Excel", Nothing, AppDomain.CurrentDomain.SetupInformation)
        Try
            domain.DoCallBack(body)
        Finally
            AppDomain.Unload(domain)
        End Try
    End Sub

    Friend Shared Function StartExcel() As Excel.Worksheet
        Dim app As New Excel.Application
        Dim ws As Excel.Worksheet = app.Workbooks.Add().Worksheets(1)
        AddInLoader.Start(app, IO.Path.GetDirectoryName(GetType(AddInTests).Assembly.Location))
        Return ws
    End Function

    ' The add-in's menu buttons, in the order ThisAddIn adds them: undo, export data, hide sheets, help,
    ' export table. The first is the globals' undo button.
    Private Shared Function MenuButton(index As Integer) As CommandBarButton
        Return CType(ExcelExport.AddinGlobals.MenuCTCX.Parent.Controls(index), CommandBarButton)
    End Function

    <Fact>
    Public Sub MenuHelpButtonOpensTheHelpWindow()
        InNewExcel(AddressOf MenuHelp)
    End Sub
    Private Shared Sub MenuHelp()
        StartExcel()
        MenuButton(4).Execute()
        Assert.Single(Application.OpenForms.OfType(Of EXCEL必备工具箱.HelpForm)())
    End Sub

    <Fact>
    Public Sub CrosshairToggleMarksTheActiveCellsRowAndColumnWhileOn()
        InNewExcel(AddressOf Crosshair)
    End Sub
    Private Shared Sub Crosshair()
        Dim ws = StartExcel()
        Dim ribbon As EXCEL必备工具箱.ExcelToolsRibbon = AddInLoader.Ribbons.OfType(Of EXCEL必备工具箱.ExcelToolsRibbon)().Single()
        ws.Range("E7:F9").Select()
        ribbon.FZKCH.PerformClick()
        Assert.Equal({7, 5}, {EXCEL必备工具箱.KCH.K_Row, EXCEL必备工具箱.KCH.K_Column})
        ws.Range("B12").Select()
        Assert.Equal({12, 2}, {EXCEL必备工具箱.KCH.K_Row, EXCEL必备工具箱.KCH.K_Column})
        ribbon.FZKCH.PerformClick()
        ws.Range("C3").Select()
        Assert.False(EXCEL必备工具箱.KCH.K_IsStart)
        Assert.Equal({0, 0}, {EXCEL必备工具箱.KCH.K_Row, EXCEL必备工具箱.KCH.K_Column})
    End Sub
End Class
