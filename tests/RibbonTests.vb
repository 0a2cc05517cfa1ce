Imports Excel = Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Tools
Imports Microsoft.Office.Tools.Ribbon

' The ribbon's inline jobs, started as Excel starts the add-in (in a new application domain, as AddInTests does) and
' raised as a click on the ribbon raises them.
Public Class RibbonTests
    Private Shared Function Control(name As String) As RibbonControl
        Return AddInLoader.Ribbons.SelectMany(Function(r) r.Tabs).SelectMany(Function(t) t.Groups).SelectMany(Function(g) g.Items).First(Function(c) c.Name = name)
    End Function

    <Fact>
    Public Sub UnmergeAndFillWritesTheFirstCellIntoEveryCellOfEachMergedArea()
        AddInTests.InNewExcel(AddressOf UnmergeAndFill)
    End Sub
    Private Shared Sub UnmergeAndFill()
        Dim ws = AddInTests.StartExcel()
        ws.Range("A1").Value = "x" : ws.Range("A1:A3").Merge()
        ws.Range("B1").Value = 5 : ws.Range("B1:B2").Merge()
        ws.Range("A1:B3").Select()
        Control("Button2").PerformClick()
        Assert.False(CBool(ws.Range("A1:B3").MergeCells))
        Assert.Equal({"x", "x", "x", "5", "5"}, {"A1", "A2", "A3", "B1", "B2"}.Select(Function(a) CStr(ws.Range(a).Value)).ToArray())
    End Sub

    <Fact>
    Public Sub TotalsOnTopTurnsScreenUpdatingBackOnWhenItStopsOnAnError()
        AddInTests.InNewExcel(AddressOf TotalsOnTop)
    End Sub
    Private Shared Sub TotalsOnTop()
        Dim ws = AddInTests.StartExcel()
        ' The job turns screen updating off, then stops at a hidden property name and shows its error box.
        Assert.Single(ClosingModals(Sub() Control("Button1").PerformClick()))
        Assert.True(ws.Application.ScreenUpdating)
    End Sub
End Class
