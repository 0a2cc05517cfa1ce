Imports Excel = Microsoft.Office.Interop.Excel
Imports Validation

' The sheet helpers (Validation.ExcelHelper) that the tools rest on, one test a family; those that read the sheet run
' on the started add-in's Excel, in a new application domain as AddInTests does.
Public Class SheetHelperTests

    <Fact>
    Public Sub LastRowIsTheSheetsOrTheColumnsAndLastColumnTheSheets()
        AddInTests.InNewExcel(AddressOf LastRowAndColumn)
    End Sub
    Private Shared Sub LastRowAndColumn()
        Dim ws = AddInTests.StartExcel()
        Assert.Equal({0, 0}, {ExcelHelper.GetLastRow(ws), ExcelHelper.GetLastColumn(ws)})
        ws.Range("B3").Value = 1 : ws.Range("D9").Value = "x" : ws.Range("F2").Formula = "=B3"
        Assert.Equal({9, 3, 2, 6}, {ExcelHelper.GetLastRow(ws), ExcelHelper.GetLastRow(ws, 2), ExcelHelper.GetLastRow(ws, 6), ExcelHelper.GetLastColumn(ws)})
    End Sub

    <Fact>
    Public Sub LimitToUsedRangeKeepsTheSelectionsFilledCellsOfTheMaskedKinds()
        AddInTests.InNewExcel(AddressOf LimitToUsedRange)
    End Sub
    Private Shared Sub LimitToUsedRange()
        Dim ws = AddInTests.StartExcel()
        ws.Range("A1").Value = 1 : ws.Range("B1").Value = "x" : ws.Range("A2").Value = True : ws.Range("C3").Value = 2
        Dim numbers = CInt(Excel.XlSpecialCellsValue.xlNumbers), text = CInt(Excel.XlSpecialCellsValue.xlTextValues)
        Assert.Equal("$A$1,$C$3", ExcelHelper.LimitToUsedRange(ws.Range("A1:Z100"), numbers).Address)
        Assert.Equal("$A$1:$B$1", ExcelHelper.LimitToUsedRange(ws.Range("A1:B2"), numbers Or text).Address)
        ' A single cell stays itself (SpecialCells would search the whole sheet).
        Assert.Equal("$A$1", ExcelHelper.LimitToUsedRange(ws.Range("A1"), numbers).Address)
        Assert.Null(ExcelHelper.LimitToUsedRange(ws.Range("B2"), numbers Or text))
        Assert.Null(ExcelHelper.LimitToUsedRange(ws.Range("E5:F6"), numbers))
    End Sub

    <Fact>
    Public Sub ColumnLettersAndNumbersRoundTripOverTheSheetsColumns()
        For Each n In {1, 26, 27, 52, 703, 16384}
            Assert.Equal(n, ExcelHelper.GetColumnNumber(ExcelHelper.ColumnIndexToLetters(n)))
        Next
        Assert.Equal({"Z", "AA", "AZ", "XFD"}, {26, 27, 52, 16384}.Select(AddressOf ExcelHelper.ColumnIndexToLetters).ToArray())
        ' Lower case is read as upper; anything that is not a column (a digit, past XFD, empty) is 0.
        Assert.Equal({28, 0, 0, 0}, {"ab", "A1", "XFE", ""}.Select(AddressOf ExcelHelper.GetColumnNumber).ToArray())
    End Sub

    <Fact>
    Public Sub ColumnListsSpellOutEachColumnOfARange()
        AddInTests.InNewExcel(AddressOf ColumnLists)
    End Sub
    Private Shared Sub ColumnLists()
        AddInTests.StartExcel()
        Assert.Equal({"A,B,C,E", "2,3,5"}, {ExcelHelper.ReadSheetColumn("A:C,E"), ExcelHelper.ReadSheetColumnAt("A:C,E", 1)})
        Assert.Equal("1:3,5", ExcelHelper.ExtractColumnName("1,2,3,5"))
    End Sub

    <Fact>
    Public Sub ReTextTrimsAndReplacesWhatAFileNameCannotHold()
        Assert.Equal("a_b", ExcelHelper.ReText("  a/b ", "_"))
        Assert.Equal("ab", ExcelHelper.ReText("a/b"))
    End Sub

    <Fact>
    Public Sub CommentCellsAreThoseOfTheRangeOnly()
        AddInTests.InNewExcel(AddressOf CommentCells)
    End Sub
    Private Shared Sub CommentCells()
        Dim ws = AddInTests.StartExcel()
        ws.Range("B2").AddComment("n") : ws.Range("D4").AddComment("m")
        Assert.Equal("$B$2", ExcelHelper.GetCommentCells(ws.Range("A1:C3")).Address)
        Assert.Null(ExcelHelper.GetCommentCells(ws.Range("E5:F6")))
    End Sub

    <Fact>
    Public Sub ErrorValuesAreExcelsSevenErrorCodes()
        AddInTests.InNewExcel(AddressOf ErrorValues)
    End Sub
    Private Shared Sub ErrorValues()
        For Each code In {-2146826288, -2146826281, -2146826273, -2146826265, -2146826259, -2146826252, -2146826246}
            Assert.True(ExcelHelper.IsErrorValue(code))
        Next
        Assert.False(ExcelHelper.IsErrorValue(2007) OrElse ExcelHelper.IsErrorValue(0) OrElse ExcelHelper.IsErrorValue("#N/A") OrElse ExcelHelper.IsErrorValue(-2146826281.0))
        ' As a cell hands it over: a value array shorter than its range fills the rest with #N/A.
        Dim ws = AddInTests.StartExcel()
        ws.Range("A1:C1").Value = New Object() {1, 2}
        Assert.Equal({False, True}, {ExcelHelper.IsErrorValue(ws.Range("B1").Value), ExcelHelper.IsErrorValue(ws.Range("C1").Value)})
    End Sub

    <Fact>
    Public Sub MergedAreasAndAreaBoundsFollowEachAreaOfASelection()
        AddInTests.InNewExcel(AddressOf Areas)
    End Sub
    Private Shared Sub Areas()
        Dim ws = AddInTests.StartExcel()
        ws.Range("B2:C4").Merge() : ws.Range("E1:E2").Merge() : ws.Range("H8:I8").Merge()
        Assert.Equal({"E1:E2", "B2:C4"}, ExcelHelper.GetMergedAreaAddresses(ws.Range("A1:F6")).ToArray())
        Assert.Equal({"$B$2:$B$2:3:2"}, ExcelHelper.GetMergedAreaAddresses(ws.Range("B2:C3"), True).ToArray())
        ' A single cell looks in itself only.
        Assert.Equal({"H8:I8"}, ExcelHelper.GetMergedAreaAddresses(ws.Range("H8")).ToArray())
        Assert.Empty(ExcelHelper.GetMergedAreaAddresses(ws.Range("A1")))

        Dim bounds = ExcelHelper.GetAreaBounds(ws.Range("B2:C4,F6:F9"))
        Assert.Equal({2, 2, 4, 3, 6, 6, 9, 6}, bounds.SelectMany(Function(b) {b.StartRow, b.StartColumn, b.EndRow, b.EndColumn}).ToArray())
        ' Bounds are inclusive; between the areas is outside.
        Dim inside = Function(r As Integer, c As Integer) ExcelHelper.FindAreaContaining(bounds, r, c)
        Assert.Equal({True, True, True, False, False}, {inside(2, 2), inside(4, 3), inside(9, 6), inside(5, 3), inside(6, 5)})
    End Sub
End Class
