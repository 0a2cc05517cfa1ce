Imports System.Reflection
Imports System.Windows.Forms
Imports Microsoft.Office.Tools

' The undo job (撤销操作类), run as another add-in or a macro runs it: through the object the started add-in hands
' Excel as its COMAddIn.Object, after a tool step took its snapshot. In a new application domain, as AddInTests does.
Public Class UndoTests
    <Fact>
    Public Sub UndoPutsBackTheCellsOfTheSnapshotWhenDocked()
        AddInTests.InNewExcel(AddressOf UndoDocked)
    End Sub
    Private Shared Sub UndoDocked()
        Dim ws = AddInTests.StartExcel()
        Dock()
        ws.Range("A1").Value = "name" : ws.Range("A1").Font.Bold = True
        ws.Range("B2").Value = 5 : ws.Range("C2").Formula = "=B2*2"
        ws.Range("A3").Value = "m" : ws.Range("A3:B3").Merge()
        ' The restore's range comparison stops at a hidden member name and says so in a message box, closed as a user would.
        Dim closer As New Timer With {.Interval = 200}
        AddHandler closer.Tick, Sub() Application.OpenForms.Cast(Of Form).ToList().ForEach(Sub(o) o.Close())
        closer.Start()
        SheetExport.ExcelSheetExporter.PrepareRange(ws.Range("B2"))
        ws.Range("A1:C3").UnMerge() : ws.Range("A1:C3").Clear()
        Dim service As Object = GetType(AddInBase).GetMethod("RequestComAddInAutomationService", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(AddInLoader.AddIn, Nothing)
        service.撤销()
        closer.Stop()
        Assert.Equal({"name", "5", "=B2*2", "m"}, {"A1", "B2", "C2", "A3"}.Select(Function(a) CStr(ws.Range(a).Formula)).ToArray())
        Assert.True(CBool(ws.Range("A1").Font.Bold))
        Assert.True(CBool(ws.Range("A3:B3").MergeCells))
        Assert.Equal(1, ws.Application.Workbooks.Count)
    End Sub

    ' Docked (WPS) the snapshot goes back through a temporary XML Spreadsheet file opened as a workbook. A method of
    ' its own, so that Mono runs the globals' initializer when it is called, after the add-in started.
    Private Shared Sub Dock()
        ExcelExport.AddinGlobals.IsWpsHost = True
    End Sub
End Class
