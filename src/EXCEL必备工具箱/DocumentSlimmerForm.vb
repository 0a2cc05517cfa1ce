' Slims Excel workbooks in one of three modes, chosen by the selected tab. The first mode cleans
' the active workbook in place. It removes non-built-in styles and shapes, depending on the
' options. It then deletes empty rows and columns beyond each sheet's data. Hidden sheets are
' unhidden for the run, with their original visibility kept in a shared name list and dictionary.
' Those sheets are set back on the normal path, on a stop request and on an error. The second mode
' removes one named entry from a picked file, opened as a zip archive. The third mode hands off to
' 批量文档减肥.
Imports Ionic.Zip
Imports Microsoft.Office.Interop

Namespace EXCEL必备工具箱
    Partial Public Class DocumentSlimmerForm
        Inherits Form

        ''' <summary>
        ''' Event handler whose three blocks are separate If tests on TabControl1.SelectedIndex, so
        ''' only the block for the current tab runs.
        ''' </summary>
        Private Sub CleanWorkbook(sender As Object, e As EventArgs)
            ' 声明变量
            Dim finished As Boolean
            Dim delHiddenShapes As Boolean, delAllShapes As Boolean
            Dim shapesChecked As Boolean, toDelete As Boolean, allHidden As Boolean
            Dim tipstring As String
            Dim resultTip As String
            Dim oXlApp As Excel.Application
            Dim wb As Excel.Workbook
            Dim ws As Excel.Worksheet
            Dim shp As Excel.Shape
            Dim shp2 As Excel.Shape
            Dim anchorCells As Excel.Range
            Dim topLeftCell As Excel.Range, bottomRightCell As Excel.Range
            Dim protectedCount As Integer, protectedName As String
            Dim hiddenCount As Integer, hiddenName As String, hiddenTip As String
            Dim styleCount As Integer, failCount As Integer
            Dim lastRow As Integer, rowCount As Integer, lastCol As Integer, colCount As Integer
            Dim startIndex As Integer
            Dim r As Integer, rowIdx As Integer, colIdx As Integer
            Dim wsliste As List(Of String)
            ' Maps a sheet name to the visibility it had before the run; wsliste holds the same
            ' names in visiting order, and both are read back when visibility is restored.
            Dim wsVisibility As New Dictionary(Of String, Excel.XlSheetVisibility)
            Dim sheetName As String
            Dim filepath As String, lastFolder As String
            Dim fd As Microsoft.Office.Core.FileDialog

            If TabControl1.SelectedIndex = 0 Then
                finished = False
                shapesChecked = False
                ' Option checkboxes are read once here, so changing them mid-run has no effect.
                delHiddenShapes = ZC_BKJ.Checked
                delAllShapes = ZC_DelShape.Checked
                tipstring = ""
                Try
                    oXlApp = ExcelExport.AddinGlobals.ExcelApp
                    ' With no workbook open the handler returns silently, before any setting is
                    ' changed.
                    If oXlApp.Workbooks.Count = 0 Then
                        Exit Sub
                    End If
                    wb = oXlApp.ActiveWorkbook
                    protectedCount = 0
                    protectedName = ""
                    ' Counts sheets whose property named by the resource string reads true and
                    ' keeps only the first such sheet's name. For example, if sheets 2 and 4
                    ' match, protectedCount is 2 and the name is sheet 2's.
                    For r = 1 To wb.Sheets.Count
                        If CBool(CallByName(wb.Sheets(r), ResourceStrings.StringTable.GetString(125408), CallType.Get)) Then
                            protectedCount += 1
                            If protectedName = "" Then
                                protectedName = CStr(CallByName(wb.Sheets(r), ResourceStrings.StringTable.GetString(8238), CallType.Get))
                            End If
                        End If
                    Next
                    ' Any match ends the run before anything is modified; the form is closed first
                    ' and the message shown afterwards.
                    If protectedCount > 0 Then
                        Me.Close()
                        MsgBox(ResourceStrings.StringTable.GetString(174948) & protectedName & ResourceStrings.StringTable.GetString(174962) & protectedCount & ResourceStrings.StringTable.GetString(174970), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        Exit Sub
                    End If
                    hiddenCount = 0
                    hiddenName = ""
                    ' Hidden sheets are counted only when the workbook structure is protected,
                    ' because only then can they not be unhidden later; the count feeds a warning
                    ' in the confirmation prompt.
                    If wb.ProtectStructure Then
                        For r = 1 To wb.Sheets.Count
                            If CallByName(wb.Sheets(r), ResourceStrings.StringTable.GetString(133964), CallType.Get) <> Excel.XlSheetVisibility.xlSheetVisible Then
                                hiddenCount += 1
                                If hiddenName = "" Then
                                    hiddenName = CStr(CallByName(wb.Sheets(r), ResourceStrings.StringTable.GetString(8238), CallType.Get))
                                End If
                            End If
                        Next
                    End If
                    hiddenTip = ""
                    If hiddenCount > 0 Then
                        hiddenTip = ResourceStrings.StringTable.GetString(175040) & hiddenName & ResourceStrings.StringTable.GetString(174962) & hiddenCount & ResourceStrings.StringTable.GetString(175088)
                    End If
                    ' Answering No leaves the workbook untouched; screen updating and alerts are
                    ' only switched off after Yes.
                    If MsgBox(ResourceStrings.StringTable.GetString(175150) & hiddenTip, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, ResourceStrings.StringTable.GetString(380)) = MsgBoxResult.No Then
                        Exit Sub
                    End If
                    oXlApp.ScreenUpdating = False
                    oXlApp.DisplayAlerts = False
                    SetRunning(True)
                    styleCount = 0
                    failCount = 0

                    ' 删除自定义样式
                    If ZC_SCstytle.Checked Then
                        ZC_ProgressBar1.Value = 0
                        ZC_ProgressBar1.Maximum = wb.Styles.Count
                        ' Walks the styles from the last index to the first, so deleting one does
                        ' not shift the styles still to visit; styleCount counts every visited
                        ' style, built-in or not, to drive the progress bar.
                        For r = oXlApp.ActiveWorkbook.Styles.Count To 1 Step -1
                            styleCount += 1
                            ZC_ProgressBar1.Value = styleCount
                            tipstring = ""
                            If Not wb.Styles(r).BuiltIn Then
                                ' A style that refuses deletion is counted in failCount and
                                ' reported in the final message instead of ending the run.
                                Try
                                    wb.Styles(r).Delete()
                                Catch ex1 As Exception
                                    failCount += 1
                                End Try
                            End If
                            ' Messages are pumped only on every 20th style, so a stop request is
                            ' seen at 20, 40 and so on. With 45 styles it is checked twice. No
                            ' sheet has been unhidden yet, so only screen updating and alerts are
                            ' reset here.
                            If ZC_ProgressBar1.Value Mod 20 = 0 Then
                                Application.DoEvents()
                                If StopRequested Then
                                    ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                                    ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
                                    Exit Sub
                                End If
                                ZC_tGZB.Text = ResourceStrings.StringTable.GetString(13256) & styleCount & ResourceStrings.StringTable.GetString(175196)
                            End If
                        Next
                    End If

                    ZC_ProgressBar1.Value = 0
                    ' Application.Worksheets refers to the active workbook, the same one held in
                    ' wb.
                    ZC_ProgressBar1.Maximum = oXlApp.Worksheets.Count
                    toDelete = False
                    wsliste = New List(Of String)
                    For Each ws In oXlApp.Worksheets
                        ZC_tGZB.Text = ws.Name
                        ZC_ProgressBar1.Value += 1
                        Me.Show()
                        ' tipstring always describes the current step; the 1004 error message
                        ' quotes it, so each stage updates it before doing work.
                        tipstring = ResourceStrings.StringTable.GetString(175218) & ws.Name & ResourceStrings.StringTable.GetString(175228)
                        Application.DoEvents()
                        If StopRequested Then
                            RestoreAfterSlimming(wb, wsliste, wsVisibility)
                            Exit Sub
                        End If
                        ' Hidden sheets are made visible only when the structure is unprotected.
                        ' The name is recorded either way, so every recorded sheet is set back to
                        ' its original visibility afterwards.
                        If ws.Visible <> Excel.XlSheetVisibility.xlSheetVisible Then
                            ' A stop or error between here and the end relies on these two records
                            ' to reset the sheet.
                            wsVisibility(ws.Name) = ws.Visible
                            If Not wb.ProtectStructure Then
                                ws.Visible = Excel.XlSheetVisibility.xlSheetVisible
                            End If
                            wsliste.Add(ws.Name)
                        End If

                        ' 删除图形（批注除外）
                        If delAllShapes Then
                            ZC_ProgressBar2.Visible = True
                            ZC_ProgressBar2.Value = 0
                            ZC_ProgressBar2.Maximum = ws.Shapes.Count
                            For Each shp2 In ws.Shapes
                                tipstring = ResourceStrings.StringTable.GetString(175256) & ws.Name & ResourceStrings.StringTable.GetString(175268) & shp2.Name & ResourceStrings.StringTable.GetString(175286)
                                ZC_ProgressBar2.Value += 1
                                Application.DoEvents()
                                If StopRequested Then
                                    RestoreAfterSlimming(wb, wsliste, wsVisibility)
                                    Exit Sub
                                End If
                                If shp2.Type <> Microsoft.Office.Core.MsoShapeType.msoComment Then
                                    Try
                                        shp2.Delete()
                                    Catch ex2 As Exception
                                    End Try
                                End If
                            Next
                            ZC_ProgressBar2.Visible = False
                        End If
                        anchorCells = Nothing

                        ' 删除不可见或位于隐藏行列中的图形
                        If delHiddenShapes Then
                            ZC_ProgressBar2.Visible = True
                            ZC_ProgressBar2.Value = 0
                            ZC_ProgressBar2.Maximum = ws.Shapes.Count
                            ' Shapes are visited by zero-based index from Count - 1 down to 0, so
                            ' deleting one does not shift those not yet visited. With 3 shapes the
                            ' indices are 2, 1 and 0.
                            For r = ws.Shapes.Count - 1 To 0 Step -1
                                shp = CType(ws.Shapes.Cast(Of Object)().ElementAtOrDefault(r), Excel.Shape)
                                tipstring = ResourceStrings.StringTable.GetString(175256) & ws.Name & ResourceStrings.StringTable.GetString(175268) & shp.Name & ResourceStrings.StringTable.GetString(175286)
                                ZC_ProgressBar2.Value += 1
                                Application.DoEvents()
                                If StopRequested Then
                                    RestoreAfterSlimming(wb, wsliste, wsVisibility)
                                    Exit Sub
                                End If
                                ' Set once any shape is visited with this option on, on any sheet;
                                ' it only adds a note to the final message.
                                shapesChecked = True
                                If anchorCells IsNot Nothing Then
                                    anchorCells = ExcelExport.AddinGlobals.ExcelApp.Union(anchorCells, shp.TopLeftCell)
                                Else
                                    anchorCells = shp.TopLeftCell
                                End If
                                toDelete = False
                                ' A non-comment shape is deleted if it is invisible. A
                                ' move-and-size shape is also deleted if every row it spans, or
                                ' else every column it spans, reads true for the row/column
                                ' property named by the resource string.
                                If shp.Type <> Microsoft.Office.Core.MsoShapeType.msoComment Then
                                    If shp.Visible = Microsoft.Office.Core.MsoTriState.msoFalse Then
                                        toDelete = True
                                    End If
                                    ' Shapes with any other placement are judged only by their
                                    ' Visible state.
                                    If shp.Placement = Excel.XlPlacement.xlMoveAndSize Then
                                        topLeftCell = shp.TopLeftCell
                                        bottomRightCell = shp.BottomRightCell
                                        ' Example: a shape from row 5 to row 7 is deleted if rows
                                        ' 5, 6 and 7 all read true. If row 6 reads false, the
                                        ' columns it spans are checked in the same way.
                                        startIndex = topLeftCell.Row
                                        allHidden = True
                                        For rowIdx = startIndex To bottomRightCell.Row
                                            If CallByName(ws.Rows(rowIdx), ResourceStrings.StringTable.GetString(38530), CallType.Get) = False Then
                                                allHidden = False
                                                Exit For
                                            End If
                                        Next
                                        If Not allHidden Then
                                            allHidden = True
                                            startIndex = topLeftCell.Column
                                            For colIdx = startIndex To bottomRightCell.Column
                                                If CallByName(ws.Columns(colIdx), ResourceStrings.StringTable.GetString(38530), CallType.Get) = False Then
                                                    allHidden = False
                                                    Exit For
                                                End If
                                            Next
                                        End If
                                        If allHidden Then
                                            toDelete = True
                                        End If
                                    End If
                                    If toDelete Then
                                        Try
                                            shp.Delete()
                                        Catch ex4 As Exception
                                        End Try
                                    End If
                                End If
                            Next
                            ZC_ProgressBar2.Visible = False
                        End If

                        tipstring = ResourceStrings.StringTable.GetString(175218) & ws.Name & ResourceStrings.StringTable.GetString(175228)
                        ' A visible sheet with no non-empty cells has all its rows deleted and
                        ' skips trimming. A sheet still hidden because the structure is protected
                        ' goes on to the trimming below.
                        If ws.Visible = Excel.XlSheetVisibility.xlSheetVisible AndAlso oXlApp.WorksheetFunction.CountA(ws.Cells) = 0 Then
                            ws.Rows.Delete()
                            Continue For
                        End If

                        ' 删除数据区域以外的空白行列
                        rowCount = ws.Cells.Rows.Count
                        colCount = ws.Cells.Columns.Count
                        tipstring = ResourceStrings.StringTable.GetString(175218) & ws.Name & ResourceStrings.StringTable.GetString(175304)
                        ' GetLastRow's value is only a starting point, walked upward with CountA
                        ' to the last row that has content. If no row has content, lastRow keeps
                        ' the starting value. Example: start 120, rows 120 to 101 empty, row 100
                        ' filled gives lastRow 100, and rows 101 to rowCount are acted on.
                        lastRow = Validation.ExcelHelper.GetLastRow(ws, 0)
                        For r = lastRow To 1 Step -1
                            If ExcelExport.AddinGlobals.ExcelApp.WorksheetFunction.CountA(ws.Rows(r)) > 0 Then
                                lastRow = r
                                Exit For
                            End If
                        Next
                        tipstring = ResourceStrings.StringTable.GetString(175218) & ws.Name & ResourceStrings.StringTable.GetString(175364)
                        If lastRow + 1 <= rowCount Then
                            ' Builds a row range address from lastRow + 1, a resource separator
                            ' and rowCount, and calls the method named by a resource string on it.
                            CallByName(ws.Rows((lastRow + 1) & ResourceStrings.StringTable.GetString(8970) & rowCount), ResourceStrings.StringTable.GetString(38084), CallType.Method)
                        End If
                        tipstring = ResourceStrings.StringTable.GetString(175218) & ws.Name & ResourceStrings.StringTable.GetString(175422)
                        ' Same downward scan for columns: the last column whose CountA is above
                        ' zero becomes lastCol.
                        lastCol = Validation.ExcelHelper.GetLastColumn(ws)
                        For r = lastCol To 1 Step -1
                            If ExcelExport.AddinGlobals.ExcelApp.WorksheetFunction.CountA(ws.Columns(r)) > 0 Then
                                lastCol = r
                                Exit For
                            End If
                        Next
                        tipstring = ResourceStrings.StringTable.GetString(175218) & ws.Name & ResourceStrings.StringTable.GetString(175482)
                        If lastCol + 1 <= colCount Then
                            ' The range between row-1 cells of the first empty column and the last
                            ' column is widened to whole columns and deleted.
                            ws.Range(ws.Cells(1, lastCol + 1), ws.Cells(1, colCount)).EntireColumn.Delete()
                        End If
                    Next

                    ' 恢复原来隐藏的工作表
                    If wsliste.Count > 0 Then
                        Try
                            For Each sheetName In wsliste
                                ' Recorded sheets are restored to their original visibility. A failure
                                ' stops the restore loop without an error message.
                                CallByName(wb.Sheets(sheetName), ResourceStrings.StringTable.GetString(133964), CallType.Let, wsVisibility(sheetName))
                            Next
                        Catch ex3 As Exception
                        End Try
                    End If
                    SetRunning(False)
                    ZC_ProgressBar2.Visible = False
                    oXlApp.DisplayAlerts = True
                    oXlApp.ScreenUpdating = True
                    ' The result message is built from a base text. The failed-style count is
                    ' added only when above zero, and a shape note only when shapes were checked.
                    resultTip = ResourceStrings.StringTable.GetString(175538)
                    If failCount > 0 Then
                        resultTip = resultTip & ResourceStrings.StringTable.GetString(51494) & failCount & ResourceStrings.StringTable.GetString(175670)
                    End If
                    If shapesChecked Then
                        resultTip = resultTip & ResourceStrings.StringTable.GetString(175702)
                    End If
                    ' The form is closed before the final message unless the add-in globals report
                    ' being initialized.
                    If Not ExcelExport.AddinGlobals.IsInitialized Then
                        Me.Close()
                    End If
                    MsgBox(resultTip, MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    finished = True
                    ' finished is set only after the final message, so a later error suppresses
                    ' the step message.
                    oXlApp = Nothing
                Catch ex As Exception
                    ' Error 1004 gets a message naming the step from tipstring plus the error
                    ' number and description; every other error goes to ReportError. Both paths
                    ' then reset sheet visibility and application settings.
                    If Err.Number = 1004 Then
                        ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                        ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
                        If Not finished Then
                            MsgBox(ResourceStrings.StringTable.GetString(175962) & tipstring & ResourceStrings.StringTable.GetString(176012) & Err.Number & ResourceStrings.StringTable.GetString(56160) & Err.Description & ResourceStrings.StringTable.GetString(52434), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        End If
                    Else
                        ExcelExport.AddinGlobals.ReportError()
                    End If
                    RestoreAfterSlimming(wb, wsliste, wsVisibility)
                End Try
            End If

            If TabControl1.SelectedIndex = 1 Then
                Try
                    filepath = ""
                    ' The last used folder is read from a setting named by a resource string and
                    ' used as the dialog start only if it still exists.
                    lastFolder = ExcelExport.AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(17186))
                    fd = ExcelExport.AddinGlobals.ExcelApp.FileDialog(Microsoft.Office.Core.MsoFileDialogType.msoFileDialogFilePicker)
                    If My.Computer.FileSystem.DirectoryExists(lastFolder) Then
                        fd.InitialFileName = lastFolder
                    End If
                    fd.Filters.Add(ResourceStrings.StringTable.GetString(176034), ResourceStrings.StringTable.GetString(176062), 1)
                    ' The form is hidden while the picker is shown and brought back afterwards.
                    Me.Hide()
                    fd.Show()
                    Me.Show()
                    ' A cancelled dialog selects nothing, so the handler returns without changes.
                    If fd.SelectedItems.Count = 0 Then
                        Exit Sub
                    End If
                    filepath = fd.SelectedItems.Item(1)
                    ' The chosen file's parent folder is saved back to the same setting for the
                    ' next run.
                    ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(17186), ExcelExport.AddinGlobals.GetParentPath(fd.SelectedItems.Item(1)))
                    fd = Nothing
                    If MsgBox(ResourceStrings.StringTable.GetString(176106) & System.IO.Path.GetFileName(filepath) & ResourceStrings.StringTable.GetString(176120), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, ResourceStrings.StringTable.GetString(380)) = MsgBoxResult.Yes Then
                        ' The file is opened as a zip archive using the system default encoding
                        ' for entry names. The entry named by a resource string is removed and the
                        ' archive is saved over the same file.
                        Using zip As New ZipFile(filepath, System.Text.Encoding.Default)
                            zip.RemoveEntry(ResourceStrings.StringTable.GetString(85178))
                            zip.Save()
                        End Using
                        If Not ExcelExport.AddinGlobals.IsInitialized Then
                            Me.Close()
                        End If
                        MsgBox(ResourceStrings.StringTable.GetString(176146) & System.IO.Path.GetFileName(filepath) & ResourceStrings.StringTable.GetString(176162), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Else
                        Exit Sub
                    End If
                Catch ex As Exception
                    ExcelExport.AddinGlobals.ReportError()
                End Try
            End If

            ' Tab 2 performs no work here and delegates to 批量文档减肥.
            If TabControl1.SelectedIndex = 2 Then
                批量文档减肥()
            End If
        End Sub

        ''' <summary>
        ''' Shared cleanup for stop requests and errors. It sets each recorded sheet back to its
        ''' stored visibility, then clears the running state and turns screen updating and alerts
        ''' back on.
        ''' </summary>
        Private Sub RestoreAfterSlimming(wb As Excel.Workbook, wsliste As List(Of String), wsVisibility As Dictionary(Of String, Excel.XlSheetVisibility))
            ' wb or wsliste may still be Nothing when an error occurs before they are assigned, so
            ' the sheet restore is skipped while the rest of the cleanup still runs.
            If wb IsNot Nothing AndAlso wsliste IsNot Nothing Then
                Try
                    ' The first sheet that fails to restore stops the loop, and the remaining
                    ' sheets keep their current visibility without an error message.
                    For Each sheetName As String In wsliste
                        CallByName(wb.Sheets(sheetName), ResourceStrings.StringTable.GetString(133964), CallType.Let, wsVisibility(sheetName))
                    Next
                Catch ex As Exception
                End Try
            End If
            SetRunning(False)
            ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
            ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
        End Sub
    End Class
End Namespace
