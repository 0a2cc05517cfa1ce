Imports Microsoft.Office.Interop

Namespace SheetExport
Partial Module ExcelSheetExporter
    ''' <summary>
    ''' What a job undoes besides its snapshot: InsertRows and BlockRows delete the rows listed in
    ''' Headers, InsertColumns deletes the columns listed in Footers.
    ''' </summary>
    Public Enum LayoutKind
        InsertRows = 2
        InsertColumns = 3
        BlockRows = 6
    End Enum
    Public Enum ActionKind
        InsertRows = LayoutKind.InsertRows
    End Enum
    Public Enum LayoutMode
        BlockRows = LayoutKind.BlockRows
    End Enum
    Public Enum ColumnLayoutKind
        InsertColumns = LayoutKind.InsertColumns
    End Enum

    Private Committed As Boolean = True

#Region "备份"
    ''' <summary>
    ''' Takes the undo snapshot of rng's sheet before a tool changes it: the used block from A1 as
    ''' XML Spreadsheet data, plus its formulas, comment shapes, hyperlinks and hidden rows and
    ''' columns. ExecuteJob pastes it back and clears what lies outside it, so the block must start
    ''' at A1. The first backup after a commit starts a new undo record.
    ''' </summary>
    Public Sub BackupRange(ByVal rng As Excel.Range, Optional ByVal kind As Integer = 0)
        Dim ws As Excel.Worksheet
        Dim area As Excel.Range
        Dim cell As Excel.Range
        Dim n As Integer
        Dim k As Integer
        Try
            If rng Is Nothing Then Exit Sub
            ws = CType(rng.Parent, Excel.Worksheet)
            If Committed Then
                Jobs = Nothing
                Committed = False
            End If
            Book = CType(ws.Parent, Excel.Workbook)
            Sheet = ws
            With ws.UsedRange
                area = ws.Range(ws.Cells(1, 1), ws.Cells(.Row + .Rows.Count - 1, .Column + .Columns.Count - 1))
            End With
            n = NewJob(ws.Name)
            With Jobs(n)
                .Layout = CType(kind, LayoutKind)
                .PasteTarget = area.Address
                .TemplateStream = New IO.MemoryStream(System.Text.Encoding.UTF8.GetBytes(CStr(area.Value(Excel.XlRangeValueDataType.xlRangeValueXMLSpreadsheet))))
                k = 0
                Try
                    For Each cell In area.SpecialCells(Excel.XlCellType.xlCellTypeFormulas)
                        k += 1
                        ReDim Preserve .Formulas(k)
                        .Formulas(k).Address = cell.Address
                        .Formulas(k).Formula = CStr(cell.Formula)
                    Next
                Catch ex As Exception
                    ' SpecialCells throws when the block holds no formula.
                End Try
                k = 0
                For Each note As Excel.Comment In ws.Comments
                    If ws.Application.Intersect(note.Parent, area) IsNot Nothing Then
                        k += 1
                        ReDim Preserve .Comments(k)
                        .Comments(k).Text = CType(note.Parent, Excel.Range).Address
                        .Comments(k).ShapeType = note.Shape.AutoShapeType
                        .Comments(k).Height = note.Shape.Height
                        .Comments(k).Width = note.Shape.Width
                    End If
                Next
                k = 0
                For Each link As Excel.Hyperlink In area.Hyperlinks
                    k += 1
                    ReDim Preserve .Hyperlinks(k)
                    .Hyperlinks(k).CellAddress = link.Range.Address
                    .Hyperlinks(k).LinkAddress = link.Address
                    .Hyperlinks(k).SubAddress = link.SubAddress
                    .Hyperlinks(k).LinkText = link.ScreenTip
                Next
                .RowsToHide = HiddenLines(area.Rows, True)
                .ColumnsToHide = HiddenLines(area.Columns, False)
            End With
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

    ''' <summary>
    ''' One snapshot per worksheet of the workbook.
    ''' </summary>
    Public Sub BackupWorkbook(ByVal wb As Excel.Workbook, Optional ByVal kind As Integer = 1)
        For Each ws As Excel.Worksheet In wb.Worksheets
            BackupRange(ws.UsedRange, kind)
        Next
        Book = wb
    End Sub

    ''' <summary>
    ''' Records rows (isRow True) or columns about to be deleted, so undo inserts them again before
    ''' the snapshot is pasted. The addresses are kept in ascending order, because ExecuteJob
    ''' inserts them first to last.
    ''' </summary>
    Public Sub BackupLines(ByVal rng As Excel.Range, ByVal isRow As Boolean)
        Dim ws As Excel.Worksheet = CType(rng.Parent, Excel.Worksheet)
        Dim n As Integer = FindJob(ws.Name)
        Dim lines() As String
        Dim i As Integer
        If n = 0 Then n = NewJob(ws.Name)
        If isRow Then
            lines = Jobs(n).HiddenColumns
        Else
            lines = Jobs(n).HiddenRows
        End If
        If lines Is Nothing Then
            ReDim lines(1)
            i = 1
        Else
            ReDim Preserve lines(UBound(lines) + 1)
            i = UBound(lines)
            Do While i > 1 AndAlso LineIndex(ws, lines(i - 1), isRow) > LineIndex(ws, rng.Address, isRow)
                lines(i) = lines(i - 1)
                i -= 1
            Loop
        End If
        lines(i) = rng.Address
        If isRow Then
            Jobs(n).HiddenColumns = lines
        Else
            Jobs(n).HiddenRows = lines
        End If
    End Sub

    Public Sub PrepareSheets(ByVal first As Excel.Worksheet, ByVal second As Excel.Worksheet)
        BackupRange(first.UsedRange)
        If second IsNot first Then
            BackupRange(second.UsedRange)
        End If
    End Sub

    ''' <summary>
    ''' Closes the undo record of the operation; the next backup starts a new one.
    ''' </summary>
    Public Sub CommitBackup(ByVal caption As String)
        Committed = True
    End Sub

    Private Function NewJob(ByVal sheetName As String) As Integer
        If Jobs Is Nothing Then
            ReDim Jobs(1)
        Else
            ReDim Preserve Jobs(UBound(Jobs) + 1)
        End If
        Jobs(UBound(Jobs)).SheetName = sheetName
        Return UBound(Jobs)
    End Function

    Private Function FindJob(ByVal sheetName As String) As Integer
        If Jobs Is Nothing Then Return 0
        For i As Integer = UBound(Jobs) To 1 Step -1
            If Jobs(i).SheetName = sheetName Then Return i
        Next
        Return 0
    End Function

    Private Function LineIndex(ByVal ws As Excel.Worksheet, ByVal address As String, ByVal isRow As Boolean) As Integer
        Dim r As Excel.Range = Validation.ExcelHelper.GetRangeByAddress(ws, address)
        Return CInt(IIf(isRow, r.Row, r.Column))
    End Function

    Private Function HiddenLines(ByVal lines As Excel.Range, ByVal isRow As Boolean) As String
        Dim hidden As Excel.Range = Nothing
        For Each line As Excel.Range In lines
            If CBool(line.Hidden) Then
                hidden = CType(IIf(hidden Is Nothing, line, line.Application.Union(hidden, line)), Excel.Range)
            End If
        Next
        If hidden Is Nothing Then Return ""
        Return CStr(IIf(isRow, hidden.EntireRow.Address, hidden.EntireColumn.Address))
    End Function
#End Region

#Region "撤销"
    ''' <summary>
    ''' Undoes the last record: jobs run last to first; inserted rows and columns are deleted in
    ''' the reverse order of their insertion, every other job is restored by ExecuteJob.
    ''' </summary>
    Public Sub RunJobs()
        Dim ws As Excel.Worksheet
        Dim lines() As String
        If Jobs Is Nothing Then Exit Sub
        If Book IsNot Nothing Then Book.Activate()
        ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = False
        For i As Integer = UBound(Jobs) To 1 Step -1
            Select Case Jobs(i).Layout
                Case LayoutKind.InsertRows, LayoutKind.BlockRows, LayoutKind.InsertColumns
                    ws = CType(ExcelExport.AddinGlobals.ExcelApp.Sheets(Jobs(i).SheetName), Excel.Worksheet)
                    lines = CType(IIf(Jobs(i).Layout = LayoutKind.InsertColumns, Jobs(i).Footers, Jobs(i).Headers), String())
                    If lines IsNot Nothing Then
                        For k As Integer = UBound(lines) To 1 Step -1
                            If lines(k) <> "" Then
                                If Jobs(i).Layout = LayoutKind.InsertColumns Then
                                    Validation.ExcelHelper.GetRangeByAddress(ws, lines(k)).EntireColumn.Delete()
                                Else
                                    Validation.ExcelHelper.GetRangeByAddress(ws, lines(k)).EntireRow.Delete()
                                End If
                            End If
                        Next
                    End If
                Case Else
                    ExecuteJob(i)
            End Select
        Next
        ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
        Jobs = Nothing
        Committed = True
    End Sub
#End Region

#Region "其他名称"
    Public Sub PrepareRange(ByVal rng As Excel.Range, Optional ByVal kind As Integer = 0)
        BackupRange(rng, kind)
    End Sub
    Public Sub SaveUndo(ByVal rng As Excel.Range, ByVal kind As Integer)
        BackupRange(rng, kind)
    End Sub
    Public Sub BackupForUndo(ByVal rng As Excel.Range, ByVal kind As Integer)
        BackupRange(rng, kind)
    End Sub
    Public Sub SaveUndoRange(ByVal rng As Excel.Range, ByVal kind As Integer)
        BackupRange(rng, kind)
    End Sub
    Public Sub SaveUndoState(ByVal rng As Excel.Range, ByVal kind As Integer)
        BackupRange(rng, kind)
    End Sub
    Public Sub SaveUndoData(ByVal rng As Excel.Range, ByVal kind As Integer)
        BackupRange(rng, kind)
    End Sub
    Public Sub SaveForUndo(ByVal rng As Excel.Range, ByVal kind As Integer)
        BackupRange(rng, kind)
    End Sub
    Public Sub SaveRangeState(ByVal rng As Excel.Range, ByVal kind As Integer)
        BackupRange(rng, kind)
    End Sub
    Public Sub BackupRangeForUndo(ByVal rng As Excel.Range, ByVal kind As Integer)
        BackupRange(rng, kind)
    End Sub
    Public Sub PrepareTargetRange(ByVal rng As Excel.Range, ByVal kind As Integer)
        BackupRange(rng, kind)
    End Sub
    Public Sub CheckTargetRange(ByVal rng As Excel.Range, ByVal kind As Integer)
        BackupRange(rng, kind)
    End Sub
    Public Sub UnmergeRange(ByVal rng As Excel.Range, ByVal kind As Integer)
        BackupRange(rng, kind)
    End Sub
    Public Sub ResetFontColor(ByVal rng As Excel.Range, ByVal kind As Integer)
        BackupRange(rng, kind)
    End Sub
    Public Sub ResetRangeColor(ByVal rng As Excel.Range, ByVal kind As Integer)
        BackupRange(rng, kind)
    End Sub
    Public Sub ResetRange(ByVal rng As Excel.Range, ByVal kind As Integer)
        BackupRange(rng, kind)
    End Sub
    Public Sub SetInteriorColorIndex(ByVal rng As Excel.Range, ByVal kind As Integer)
        BackupRange(rng, kind)
    End Sub
    Public Sub ProcessRange(ByVal rng As Excel.Range)
        BackupRange(rng)
    End Sub
    Public Sub PrepareWorkbook(ByVal wb As Excel.Workbook, ByVal kind As Integer)
        BackupWorkbook(wb, kind)
    End Sub
    Public Sub SaveUndoWorkbook(ByVal wb As Excel.Workbook, ByVal kind As Integer)
        BackupWorkbook(wb, kind)
    End Sub
    Public Sub SaveWorkbookState(ByVal wb As Excel.Workbook, ByVal kind As Integer)
        BackupWorkbook(wb, kind)
    End Sub
    Public Sub PrepareDelete(ByVal rng As Excel.Range, ByVal isRow As Boolean)
        BackupLines(rng, isRow)
    End Sub
    Public Sub ShowStatus(ByVal caption As String)
        CommitBackup(caption)
    End Sub
    Public Sub LogAction(ByVal caption As String)
        CommitBackup(caption)
    End Sub
    Public Sub RegisterUndo(ByVal caption As String)
        CommitBackup(caption)
    End Sub
    Public Sub RecordUsage(ByVal caption As String)
        CommitBackup(caption)
    End Sub
    Public Sub RecordAction(ByVal caption As String)
        CommitBackup(caption)
    End Sub
    Public Sub RecordOperation(ByVal caption As String)
        CommitBackup(caption)
    End Sub
    Public Sub LogFeatureUse(ByVal caption As String)
        CommitBackup(caption)
    End Sub
    Public Sub RecordFeatureUse(ByVal caption As String)
        CommitBackup(caption)
    End Sub
    Public Sub LogOperation(ByVal caption As String)
        CommitBackup(caption)
    End Sub
    Public Sub SetUndoAction(ByVal caption As String)
        CommitBackup(caption)
    End Sub
    Public Sub SetUndoCaption(ByVal caption As String)
        CommitBackup(caption)
    End Sub
    Public Sub CompleteOperation(ByVal caption As String)
        CommitBackup(caption)
    End Sub
    Public Sub ShowStatusMessage(ByVal caption As String)
        CommitBackup(caption)
    End Sub
    Public Sub SetStatusText(ByVal caption As String)
        CommitBackup(caption)
    End Sub
    Public Sub WriteStatus(ByVal caption As String)
        CommitBackup(caption)
    End Sub
    Public Sub ShowTip(ByVal caption As String)
        CommitBackup(caption)
    End Sub
    Public Sub ProcessText(ByVal caption As String)
        CommitBackup(caption)
    End Sub
    Public Sub fhin9bkZbia(ByVal caption As String)
        CommitBackup(caption)
    End Sub
#End Region

End Module
End Namespace
