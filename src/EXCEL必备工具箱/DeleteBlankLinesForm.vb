Imports System.IO
Imports Microsoft.VisualBasic.CompilerServices
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class DeleteBlankLinesForm
        Inherits System.Windows.Forms.Form

        Private Sub RunCleanup(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim rng As Excel.Range
            Dim deleteMode As Integer
            Dim m As Integer
            Dim blankMode As Integer
            Dim msg As String
            Dim firstCol As Integer
            Dim firstRow As Integer
            Dim lastRow As Integer
            Dim lastCol As Integer
            Dim deleted As Boolean
            Dim fileDeleted As Boolean
            Dim sheetName As String
            Dim ws As Excel.Worksheet
            Dim app As Excel.Application
            Dim deleteRange As Excel.Range
            Dim lastArea As Excel.Range
            Dim openFullNames As List(Of String)
            Dim openNames As List(Of String)
            Dim filePath As String
            Dim rangeMode As Integer
            Dim i As Integer
            Dim wb As Excel.Workbook

            Try
                ' With no workbook open there is no active sheet to work on, so nothing happens.
                If ExcelExport.AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                    Exit Sub
                End If

                rng = Nothing
                msg = ""
                deleted = False
                If FW1.Checked Then msg = ResourceStrings.StringTable.GetString(29522)
                If FW2.Checked Then msg = ResourceStrings.StringTable.GetString(16058)
                If FW3.Checked Then msg = ResourceStrings.StringTable.GetString(174082)
                If FW4.Checked Then msg = ResourceStrings.StringTable.GetString(22986)

                ' Here 6 stands for rows and 7 for columns. rangeMode and blankMode reuse the same
                ' pair as on and off for their check boxes.
                If Option1.Checked Then deleteMode = 6
                If Option2.Checked Then deleteMode = 7

                If Check1.Checked Then rangeMode = 6
                If Not Check1.Checked Then rangeMode = 7

                If Check2.Checked Then blankMode = 6
                If Not Check2.Checked Then blankMode = 7

                sheetName = ""
                ' The active sheet is read in every mode. In workbook and file modes its name
                ' serves only as the FoldR1 filter.
                ws = ExcelExport.AddinGlobals.ExcelApp.ActiveSheet
                If FoldR1.Checked Then sheetName = ws.Name
                If FW4.Checked Then
                    ' In file mode the report text gets one of two endings, depending on whether a
                    ' sheet name filter is set.
                    msg = CStr(msg & IIf(sheetName = "", ResourceStrings.StringTable.GetString(39226), ResourceStrings.StringTable.GetString(663458) & sheetName & ResourceStrings.StringTable.GetString(632964)))
                End If

                app = ExcelExport.AddinGlobals.ExcelApp
                deleteRange = Nothing

                If FW1.Checked Then
                    If ws.ProtectContents Then
                        MsgBox(ResourceStrings.StringTable.GetString(172812), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        app.ScreenUpdating = True
                        Exit Sub
                    End If
                    If TypeName(app.Selection) <> ResourceStrings.StringTable.GetString(8906) Then
                        app.ScreenUpdating = True
                        Exit Sub
                    End If
                    rng = app.Selection
                    ' Trimming to UsedRange keeps a whole-column selection from scanning every
                    ' empty row on the sheet. A selection lying wholly outside the used data gives
                    ' Nothing and ends the run.
                    rng = app.Intersect(rng, ws.UsedRange)
                    If rng Is Nothing Then
                        app.ScreenUpdating = True
                        Exit Sub
                    End If
                    ' The selection is backed up before anything is collected. Each qualifying row
                    ' or column also goes to BackupLines before it joins the delete range.
                    SheetExport.ExcelSheetExporter.BackupRange(rng, 4)
                    ' The scan runs from the first cell of the first area to the end of the last
                    ' area, so with several areas the rows and columns lying between them are
                    ' scanned too.
                    lastArea = rng.Areas(rng.Areas.Count)
                    firstRow = CInt(CallByName(rng.Cells(1), ResourceStrings.StringTable.GetString(43732), CallType.Get))
                    ' The late-bound Math call combines the last row of the last area with the
                    ' sheet's last used row from GetLastRow. The same is done for columns below.
                    lastRow = CInt(NewLateBinding.LateGet(Nothing, GetType(Math), ResourceStrings.StringTable.GetString(82742), New Object() {CallByName(lastArea.Rows(lastArea.Rows.Count), ResourceStrings.StringTable.GetString(43732), CallType.Get), Validation.ExcelHelper.GetLastRow(ws, 0)}, Nothing, Nothing, Nothing))
                    firstCol = CInt(CallByName(rng.Cells(1), ResourceStrings.StringTable.GetString(8954), CallType.Get))
                    lastCol = CInt(NewLateBinding.LateGet(Nothing, GetType(Math), ResourceStrings.StringTable.GetString(82742), New Object() {CallByName(lastArea.Columns(lastArea.Columns.Count), ResourceStrings.StringTable.GetString(8954), CallType.Get), Validation.ExcelHelper.GetLastColumn(ws)}, Nothing, Nothing, Nothing))

                    If deleteMode = 6 Then
                        ' Matching rows are only collected here and are removed with a single
                        ' Delete afterwards, so the row numbers met in the loop never shift during
                        ' the scan.
                        For m = lastRow To firstRow Step -1
                            ' With rangeMode 6, only the cells between firstCol and lastCol decide
                            ' whether the row qualifies. Otherwise the whole sheet row is tested.
                            ' Either way the entire row is deleted.
                            If rangeMode = 6 Then
                                rng = app.Range(app.Cells(m, firstCol), app.Cells(m, lastCol))
                            Else
                                rng = app.Rows(m)
                            End If
                            If Not HasSJ(rng, blankMode) Then
                                SheetExport.ExcelSheetExporter.BackupLines(rng, True)
                                If deleteRange IsNot Nothing Then
                                    deleteRange = ExcelExport.AddinGlobals.ExcelApp.Union(deleteRange, rng.EntireRow)
                                Else
                                    deleteRange = rng.EntireRow
                                End If
                            End If
                        Next
                    End If
                    If deleteMode = 7 Then
                        For m = lastCol To firstCol Step -1
                            If rangeMode = 6 Then
                                rng = app.Range(app.Cells(firstRow, m), app.Cells(lastRow, m))
                            Else
                                rng = app.Columns(m)
                            End If
                            If Not HasSJ(rng, blankMode) Then
                                SheetExport.ExcelSheetExporter.BackupLines(rng, False)
                                If deleteRange IsNot Nothing Then
                                    deleteRange = ExcelExport.AddinGlobals.ExcelApp.Union(deleteRange, rng.EntireColumn)
                                Else
                                    deleteRange = rng.EntireColumn
                                End If
                            End If
                        Next
                    End If
                    If deleteRange IsNot Nothing Then
                        deleteRange.Delete()
                        deleted = True
                    End If
                End If

                If FW2.Checked Then
                    If ws.ProtectContents Then
                        MsgBox(ResourceStrings.StringTable.GetString(172812), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        app.ScreenUpdating = True
                        Exit Sub
                    End If
                    ' A range read late-bound from the active sheet is backed up before any row or
                    ' column is scanned.
                    SheetExport.ExcelSheetExporter.BackupRange(CallByName(app.ActiveSheet, ResourceStrings.StringTable.GetString(133076), CallType.Get), 4)
                    ' The scan always starts at row and column 1 and ends at the last used row and
                    ' column, so leading rows and columns can be removed too.
                    firstRow = 1
                    lastRow = Validation.ExcelHelper.GetLastRow(ws, 0)
                    firstCol = 1
                    lastCol = Validation.ExcelHelper.GetLastColumn(ws)
                    If deleteMode = 6 Then
                        For m = lastRow To firstRow Step -1
                            If Not HasSJ(app.Rows(m), blankMode) Then
                                SheetExport.ExcelSheetExporter.BackupLines(app.Rows(m), True)
                                If deleteRange Is Nothing Then
                                    deleteRange = app.Rows(m)
                                Else
                                    deleteRange = ExcelExport.AddinGlobals.ExcelApp.Union(deleteRange, app.Rows(m))
                                End If
                            End If
                        Next
                    End If
                    If deleteMode = 7 Then
                        For m = lastCol To firstCol Step -1
                            If Not HasSJ(app.Columns(m), blankMode) Then
                                SheetExport.ExcelSheetExporter.BackupLines(app.Columns(m), False)
                                If deleteRange IsNot Nothing Then
                                    deleteRange = ExcelExport.AddinGlobals.ExcelApp.Union(deleteRange, app.Columns(m))
                                Else
                                    deleteRange = app.Columns(m)
                                End If
                            End If
                        Next
                    End If
                    If deleteRange IsNot Nothing Then
                        deleteRange.Delete()
                        deleted = True
                    End If
                End If

                If FW3.Checked Then
                    app.ScreenUpdating = False
                    ' The whole workbook is backed up once before any sheet changes, rather than
                    ' per range as in the selection and sheet modes.
                    SheetExport.ExcelSheetExporter.BackupWorkbook(ExcelExport.AddinGlobals.ExcelApp.ActiveWorkbook, 5)
                    SetControlsEnabled(True)
                    ProgressBar1.Value = 0
                    ProgressBar1.Maximum = ExcelExport.AddinGlobals.ExcelApp.Worksheets.Count
                    For Each ws In app.Worksheets
                        ' Excel can only Union ranges that lie on one sheet. The collected range
                        ' is therefore cleared for each sheet and deleted before the loop moves to
                        ' the next sheet.
                        deleteRange = Nothing
                        ProgressBar1.Value += 1
                        ' DoEvents lets the form handle a close request inside the loop.
                        ' _isClosing then stops the run and restores the application settings,
                        ' skipping the final report and the backup commit. Sheets already
                        ' processed stay changed.
                        System.Windows.Forms.Application.DoEvents()
                        If _isClosing Then
                            ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                            ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
                            ExcelExport.AddinGlobals.ExcelApp.AskToUpdateLinks = True
                            Exit Sub
                        End If
                        With ws
                            ' A protected sheet is reported by name and skipped, and the loop
                            ' continues with the remaining sheets.
                            If .ProtectContents Then
                                MsgBox(.Name & ResourceStrings.StringTable.GetString(663468), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                            Else
                                firstRow = 1
                                lastRow = Validation.ExcelHelper.GetLastRow(ws, 0)
                                firstCol = 1
                                lastCol = Validation.ExcelHelper.GetLastColumn(ws)
                                If deleteMode = 6 Then
                                    For m = lastRow To firstRow Step -1
                                        If Not HasSJ(.Rows(m), blankMode) Then
                                            SheetExport.ExcelSheetExporter.BackupLines(.Rows(m), True)
                                            If deleteRange Is Nothing Then
                                                deleteRange = .Rows(m)
                                            Else
                                                deleteRange = ExcelExport.AddinGlobals.ExcelApp.Union(deleteRange, .Rows(m))
                                            End If
                                        End If
                                    Next
                                End If
                                If deleteMode = 7 Then
                                    For m = lastCol To firstCol Step -1
                                        If Not HasSJ(.Columns(m), blankMode) Then
                                            SheetExport.ExcelSheetExporter.BackupLines(.Columns(m), False)
                                            If deleteRange IsNot Nothing Then
                                                deleteRange = ExcelExport.AddinGlobals.ExcelApp.Union(deleteRange, .Columns(m))
                                            Else
                                                deleteRange = .Columns(m)
                                            End If
                                        End If
                                    Next
                                End If
                            End If
                        End With
                        If deleteRange IsNot Nothing Then
                            deleteRange.Delete()
                            deleted = True
                        End If
                    Next
                End If

                If FW4.Checked Then
                    Validation.ExcelHelper.RecordOperation(True, cZML.Checked, True, "", CStr(ResourceStrings.StringTable.GetString(663496) & IIf(Option1.Checked, ResourceStrings.StringTable.GetString(17328), ResourceStrings.StringTable.GetString(10820)) & ResourceStrings.StringTable.GetString(663514)), ResourceStrings.StringTable.GetString(24354))
                    If TypeName(ExcelExport.AddinGlobals.SelectionCache) = ResourceStrings.StringTable.GetString(39952) Then
                        ' A cached False value instead of a file list ends the run and hands focus
                        ' back to the form.
                        If ExcelExport.AddinGlobals.SelectionCache = False Then
                            Me.Activate()
                            Exit Sub
                        End If
                    End If
                    ' A missing list or one whose count reads 0 is reported, and the form gets
                    ' focus again without touching any file.
                    If ExcelExport.AddinGlobals.SelectionCache Is Nothing OrElse CallByName(ExcelExport.AddinGlobals.SelectionCache, ResourceStrings.StringTable.GetString(39970), CallType.Get) = 0 Then
                        MsgBox(ResourceStrings.StringTable.GetString(39986), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        Me.Activate()
                        Exit Sub
                    End If
                    openFullNames = Validation.ExcelHelper.GetOpenWorkbookNames(True)
                    openNames = Validation.ExcelHelper.GetOpenWorkbookNames(False)
                    filePath = ""
                    wb = Nothing
                    app.ScreenUpdating = False
                    app.AskToUpdateLinks = False
                    SetControlsEnabled(True)
                    ProgressBar1.Value = 0
                    ProgressBar1.Maximum = UBound(ExcelExport.AddinGlobals.SelectionCache, 1)
                    ' The list is read from index 1 to UBound, so an element at index 0 is never
                    ' processed, and the progress maximum equals the number of entries read.
                    For i = 1 To UBound(ExcelExport.AddinGlobals.SelectionCache, 1)
                        filePath = CStr(ExcelExport.AddinGlobals.SelectionCache(i))
                        ProgressBar1.Value += 1
                        System.Windows.Forms.Application.DoEvents()
                        If _isClosing Then
                            ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                            ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
                            ExcelExport.AddinGlobals.ExcelApp.AskToUpdateLinks = True
                            Exit Sub
                        End If
                        ' A workbook already open from this exact path is reused in place. A
                        ' workbook open under the same file name from another folder blocks this
                        ' file, because Excel cannot hold two workbooks with the same name. That
                        ' file is reported and skipped.
                        If openFullNames.Contains(filePath) Then
                            wb = app.Workbooks(Path.GetFileName(filePath))
                        ElseIf openNames.Contains(Path.GetFileName(filePath)) Then
                            MsgBox(ResourceStrings.StringTable.GetString(12990) & Path.GetFileName(filePath) & ResourceStrings.StringTable.GetString(13066) & filePath & ResourceStrings.StringTable.GetString(13076), MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(380))
                            Continue For
                        Else
                            Try
                                ' The second argument opens the file without updating links.
                                ' Together with AskToUpdateLinks = False, this keeps link prompts
                                ' from interrupting the batch.
                                wb = app.Workbooks.Open(filePath, False)
                            Catch ex As Exception
                                ' An open failure whose message contains this string-table text is
                                ' skipped silently, and any other failure is reported. Either way
                                ' the loop moves on to the next file.
                                If Not ex.Message.Contains(ResourceStrings.StringTable.GetString(13168)) Then
                                    ExcelExport.AddinGlobals.ReportError()
                                End If
                                Continue For
                            End Try
                        End If
                        fileDeleted = False
                        For Each ws In wb.Worksheets
                            deleteRange = Nothing
                            ' An empty sheetName means every sheet is processed. When FoldR1 was
                            ' checked, only sheets named like the sheet that was active at the
                            ' start are touched.
                            If sheetName = "" OrElse ws.Name = sheetName Then
                                With ws
                                    ' In file mode, protected sheets are skipped without a
                                    ' message, and nothing is passed to BackupLines before
                                    ' deleting.
                                    If .ProtectContents Then Continue For
                                    firstRow = 1
                                    lastRow = Validation.ExcelHelper.GetLastRow(ws, 0)
                                    firstCol = 1
                                    lastCol = Validation.ExcelHelper.GetLastColumn(ws)
                                    If deleteMode = 6 Then
                                        For m = lastRow To firstRow Step -1
                                            If Not HasSJ(.Rows(m), blankMode) Then
                                                If deleteRange IsNot Nothing Then
                                                    deleteRange = ExcelExport.AddinGlobals.ExcelApp.Union(deleteRange, .Rows(m))
                                                Else
                                                    deleteRange = .Rows(m)
                                                End If
                                            End If
                                        Next
                                    End If
                                    If deleteMode = 7 Then
                                        For m = lastCol To firstCol Step -1
                                            If Not HasSJ(.Columns(m), blankMode) Then
                                                If deleteRange IsNot Nothing Then
                                                    deleteRange = ExcelExport.AddinGlobals.ExcelApp.Union(deleteRange, .Columns(m))
                                                Else
                                                    deleteRange = .Columns(m)
                                                End If
                                            End If
                                        Next
                                    End If
                                End With
                                If deleteRange IsNot Nothing Then
                                    deleteRange.Delete()
                                    deleted = True
                                    fileDeleted = True
                                End If
                            End If
                        Next
                        If Not openFullNames.Contains(wb.FullName) Then
                            ' fileDeleted is reset for each file, so a workbook opened here is
                            ' saved on close only when something was removed from it. Workbooks
                            ' that were already open stay open and are not saved.
                            wb.Close(fileDeleted)
                            wb = Nothing
                        End If
                    Next
                End If

                app.ScreenUpdating = True
                app.AskToUpdateLinks = True
                SetControlsEnabled(False)
                ' Clearing the list means a later file-mode run without a new list stops at the
                ' empty-list message.
                ExcelExport.AddinGlobals.SelectionCache = Nothing
                app = Nothing
                ' File mode keeps no backup of its own, so there is nothing to commit for it.
                If Not FW4.Checked Then
                    SheetExport.ExcelSheetExporter.CommitBackup(ResourceStrings.StringTable.GetString(663528))
                End If

                ' deleted is True when at least one Delete ran in any scope. The report wording
                ' follows both deleted and deleteMode.
                If deleted Then
                    MsgBox(msg & (ResourceStrings.StringTable.GetString(663546) & IIf(deleteMode = 6, ResourceStrings.StringTable.GetString(17328), ResourceStrings.StringTable.GetString(10820)) & ResourceStrings.StringTable.GetString(663560)), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                Else
                    MsgBox(msg & (ResourceStrings.StringTable.GetString(663574) & IIf(deleteMode = 6, ResourceStrings.StringTable.GetString(17328), ResourceStrings.StringTable.GetString(10820))), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                End If

                If chk_PLnotClosing.Checked Then
                    Me.Activate()
                Else
                    Me.Close()
                End If
            Catch ex As Exception
                ExcelExport.AddinGlobals.ReportError()
                ExcelExport.AddinGlobals.ExcelApp.AskToUpdateLinks = True
                SetControlsEnabled(False)
                If wb IsNot Nothing AndAlso openFullNames IsNot Nothing AndAlso Not openFullNames.Contains(wb.FullName) Then
                    wb.Close(False)
                End If
            End Try
        End Sub
    End Class
End Namespace
