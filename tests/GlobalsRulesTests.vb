Imports Excel = Microsoft.Office.Interop.Excel
Imports EXCEL必备工具箱
Imports Microsoft.Office.Tools

' Rules of the add-in's shared parts that every tool rests on: the error handler with its restore of Excel's
' settings, and the reading crosshair; on the started add-in, in a new application domain as AddInTests does.
Public Class GlobalsRulesTests

    <Fact>
    Public Sub ErrorHandlerPutsExcelsSettingsBackAndStaysSilentWhileExcelIsBusy()
        AddInTests.InNewExcel(AddressOf ErrorHandler)
    End Sub
    Private Shared Sub ErrorHandler()
        Dim app = AddInTests.StartExcel().Application
        ' A tool turns Excel's settings off, fails with the error number given, and reports it in its Catch.
        Dim failing = Function(number As Integer) FormDialogs.ClosingModals(
            Sub()
                app.ScreenUpdating = False : app.DisplayAlerts = False
                app.Calculation = Excel.XlCalculation.xlCalculationManual : app.Cursor = Excel.XlMousePointer.xlWait
                Try
                    Err.Raise(number)
                Catch ex As Exception
                    ExcelExport.AddinGlobals.ReportError()
                End Try
            End Sub)
        Dim restored = Function() {app.ScreenUpdating, app.DisplayAlerts, app.Calculation = Excel.XlCalculation.xlCalculationAutomatic, app.Cursor = Excel.XlMousePointer.xlDefault}
        ' Excel busy (RPC_E_SERVERCALL_RETRYLATER): no message.
        Assert.Empty(failing(-2147417846))
        Assert.Equal({True, True, True, True}, restored())
        ' Any other error: one message box.
        Assert.Single(failing(5))
        Assert.Equal({True, True, True, True}, restored())
    End Sub

    <Fact>
    Public Sub CrosshairMarksTheActiveCellOfAMultiAreaSelectionAndDrawsNothingWhileOff()
        AddInTests.InNewExcel(AddressOf Crosshair)
    End Sub
    Private Shared Sub Crosshair()
        Dim ws = AddInTests.StartExcel()
        Dim ribbon = AddInLoader.Ribbons.OfType(Of ExcelToolsRibbon)().Single()
        ribbon.FZKCH.PerformClick()
        ' The active cell is the first of the first area, which here lies below and right of the second.
        ws.Range("E5:F6,B2:C3").Select()
        Assert.Equal({5, 5}, {KCH.K_Row, KCH.K_Column})
        ' The active cell moves inside the selection; the hooks redraw.
        ws.Range("C3").Activate()
        KCH.DrawJGD()
        Assert.Equal({3, 3}, {KCH.K_Row, KCH.K_Column})
        ribbon.FZKCH.PerformClick()
        KCH.DrawJGD()
        Assert.Equal({0, 0}, {KCH.K_Row, KCH.K_Column})
    End Sub
End Class

' The undo record's order (SheetExport.ExcelSheetExporter): the snapshots a tool takes before it commits form one
' record, undone last first; a commit closes it. Docked (WPS), where the snapshot goes back through a workbook opened
' from XML Spreadsheet text; the restore's range comparison stops at a hidden member name and says so, closed as a
' user would.
Public Class UndoOrderTests
    <Fact>
    Public Sub UndoRestoresTheRecordsFirstSnapshotAndACommitStartsANewRecord()
        AddInTests.InNewExcel(AddressOf UndoOrder)
    End Sub
    Private Shared Sub UndoOrder()
        Dim ws = AddInTests.StartExcel()
        Dock()
        Dim a1 = ws.Range("A1")
        a1.Value = "a"
        SheetExport.ExcelSheetExporter.BackupRange(a1) : a1.Value = "x"
        SheetExport.ExcelSheetExporter.BackupRange(a1) : a1.Value = "y"
        SheetExport.ExcelSheetExporter.CommitBackup("")
        FormDialogs.ClosingModals(AddressOf SheetExport.ExcelSheetExporter.RunJobs)
        Assert.Equal("a", CStr(a1.Value))

        SheetExport.ExcelSheetExporter.BackupRange(a1) : a1.Value = "q"
        SheetExport.ExcelSheetExporter.CommitBackup("")
        SheetExport.ExcelSheetExporter.BackupRange(a1) : a1.Value = "r"
        FormDialogs.ClosingModals(AddressOf SheetExport.ExcelSheetExporter.RunJobs)
        Assert.Equal("q", CStr(a1.Value))
    End Sub

    ' A method of its own, so that Mono runs the globals' initializer after the add-in started (see UndoTests).
    Private Shared Sub Dock()
        ExcelExport.AddinGlobals.IsWpsHost = True
    End Sub
End Class
