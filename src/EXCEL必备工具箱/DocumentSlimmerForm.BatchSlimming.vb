' Batch-shrinks a set of chosen Excel files by deleting custom styles, shapes other than comments,
' and the empty rows and columns beyond each sheet's used data. The file list is read from the
' shared selection cache, and each workbook is opened unless it is already open. Each worksheet is
' then processed in turn: hidden sheets are shown for the work and hidden again afterwards, and
' workbooks opened by this run are closed and saved only if something changed. Progress, stop
' requests and a final summary of skipped or failed items are shown on the form.
Imports System.IO
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop

Namespace EXCEL必备工具箱
Partial Public Class DocumentSlimmerForm
    Inherits System.Windows.Forms.Form

    Private Sub 批量文档减肥()
        Dim xApp As Excel.Application
        ' The three counters add up across every file in the run and feed the closing summary;
        ' wMaxRow and iMaxC hold the sheet's full row and column counts.
        Dim wMaxRow, imaxR, iLastC, xProtectedCount, xStyleErrCount, xShapeErrCount As Integer
        Dim xDelStyle, xChanged As Boolean
        Dim xOpenFullNames, xOpenNames, xHiddenSheets As List(Of String)
        ' This is keyed by sheet name and shared by all workbooks, so a later workbook can
        ' overwrite an entry. Only names in the per-workbook xHiddenSheets list are read back,
        ' which keeps each restore tied to the current workbook.
        Dim xVisibility As New Dictionary(Of String, Excel.XlSheetVisibility)
        Dim xWorkbook As Excel.Workbook
        Dim xResult, xFile, xFileName As String
        Dim iMaxC, iStyle As Integer

        Try
            ' Both options are read once, so changing the checkboxes during a run has no effect.
            Dim xDelShape As Boolean = CheckBox_DelShape.Checked
            xDelStyle = CheckBox_DelStyle.Checked
            imaxR = 0
            iLastC = 0
            xProtectedCount = 0
            xStyleErrCount = 0
            xShapeErrCount = 0

            If MsgBox(ResourceStrings.StringTable.GetString(176240), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, ResourceStrings.StringTable.GetString(380)) = MsgBoxResult.No Then Exit Sub

            '选择需要处理的文件
            Validation.ExcelHelper.SelectFiles(FolderRadioButton.Checked, Czml.Checked, True, "", ResourceStrings.StringTable.GetString(176292), ResourceStrings.StringTable.GetString(176328))

            ' If the cache's type name matches the resource string and it equals False, the run
            ' ends without any message.
            If TypeName(ExcelExport.AddinGlobals.SelectionCache) = ResourceStrings.StringTable.GetString(39952) Then
                If ExcelExport.AddinGlobals.SelectionCache = False Then
                    Me.Refresh()
                    Exit Sub
                End If
            End If

            ' The run stops with a notice when the cache is empty or the count read by name from
            ' it is zero.
            If ExcelExport.AddinGlobals.SelectionCache Is Nothing OrElse CallByName(ExcelExport.AddinGlobals.SelectionCache, ResourceStrings.StringTable.GetString(39970), CallType.Get) = 0 Then
                MsgBox(ResourceStrings.StringTable.GetString(39986), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                Me.Refresh()
                Exit Sub
            End If

            xApp = ExcelExport.AddinGlobals.ExcelApp
            ' Full paths and bare names of workbooks open before the run are both kept. Full paths
            ' decide whether a file is reused and left open. Bare names catch a different file
            ' with the same name, which Excel cannot open alongside it.
            xOpenFullNames = Validation.ExcelHelper.GetOpenWorkbookNames(True)
            xOpenNames = Validation.ExcelHelper.GetOpenWorkbookNames(False)
            xFile = ""
            xFileName = ""
            xWorkbook = Nothing
            xChanged = False

            ' Screen updates and link-update prompts are turned off for the whole batch and turned
            ' back on at the normal end or on a stop.
            xApp.ScreenUpdating = False
            xApp.AskToUpdateLinks = False
            SetRunningState(True)

            PL_ProgressBar1.Value = 0
            ' The cache is read from index 1 up to its upper bound, so its count of files equals
            ' the bar's maximum.
            PL_ProgressBar1.Maximum = UBound(ExcelExport.AddinGlobals.SelectionCache, 1)

            For i As Integer = 1 To UBound(ExcelExport.AddinGlobals.SelectionCache, 1)
                xFile = CStr(ExcelExport.AddinGlobals.SelectionCache(i))
                PL_ProgressBar1.Value += 1
                Me.Refresh()
                Application.DoEvents()

                ' A stop is checked between files; app settings are restored and the cache is
                ' cleared before leaving.
                If isStopped Then
                    ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                    ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
                    ExcelExport.AddinGlobals.ExcelApp.AskToUpdateLinks = True
                    SetRunningState(False)
                    ExcelExport.AddinGlobals.SelectionCache = Nothing
                    Exit Sub
                End If

                xFileName = Path.GetFileName(xFile)

                If xOpenFullNames.Contains(xFile) Then
                    '文件已打开
                    xWorkbook = xApp.Workbooks(xFileName)
                ElseIf xOpenNames.Contains(Path.GetFileName(xFile)) Then
                    '已打开同名文件
                    MsgBox(ResourceStrings.StringTable.GetString(28108) & IIf(ExcelExport.AddinGlobals.IsWpsHost, ResourceStrings.StringTable.GetString(28132), ResourceStrings.StringTable.GetString(28142)) & ResourceStrings.StringTable.GetString(28156) & ResourceStrings.StringTable.GetString(28186) & ResourceStrings.StringTable.GetString(28186) & ResourceStrings.StringTable.GetString(28194) & Path.GetFileName(xFile) & ResourceStrings.StringTable.GetString(28218) & xFile & ResourceStrings.StringTable.GetString(28232), MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(380))
                    ' The clashing file is skipped and the batch goes on with the next one.
                    Continue For
                Else
                    Try
                        xWorkbook = xApp.Workbooks.Open(xFile, False)
                    Catch ex As Exception
                        ' An open failure whose message contains the resource text is skipped
                        ' silently; any other failure is reported. In both cases the file is
                        ' skipped.
                        If Not ex.Message.Contains(ResourceStrings.StringTable.GetString(13168)) Then
                            ReportError()
                        End If
                        Continue For
                    End Try
                End If

                ' Briefly setting TopMost brings the form back in front of the workbook window
                ' that was just opened.
                Me.TopMost = True
                Me.Refresh()
                Me.TopMost = False

                xChanged = False
                PL_ProgressBar2.Value = 0
                PL_ProgressBar2.Maximum = xWorkbook.Worksheets.Count
                xHiddenSheets = New List(Of String)

                For Each xSheet As Excel.Worksheet In xWorkbook.Worksheets
                    Me.TopMost = True
                    Me.Refresh()
                    Me.TopMost = False
                    PL_ProgressBar2.Value += 1
                    Application.DoEvents()

                    ' On a stop inside a workbook, its sheets are first set back to their recorded
                    ' visibility. The workbook is then closed without saving, but only if this run
                    ' opened it.
                    If isStopped Then
                        For Each xSheetName As String In xHiddenSheets
                            CallByName(xWorkbook.Sheets(xSheetName), ResourceStrings.StringTable.GetString(133964), CallType.Let, xVisibility(xSheetName))
                        Next
                        If Not xOpenFullNames.Contains(xWorkbook.FullName) Then
                            xWorkbook.Close(False)
                        End If
                        ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                        ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
                        ExcelExport.AddinGlobals.ExcelApp.AskToUpdateLinks = True
                        SetRunningState(False)
                        ExcelExport.AddinGlobals.SelectionCache = Nothing
                        Exit Sub
                    End If

                    '受保护的工作表不处理
                    If xSheet.ProtectContents Then
                        ' Protected sheets are counted and left untouched.
                        xProtectedCount = xProtectedCount + 1
                        Continue For
                    End If

                    '隐藏的工作表先取消隐藏，处理完后再隐藏
                    If xSheet.Visible <> Excel.XlSheetVisibility.xlSheetVisible Then
                        ' With the workbook structure protected, visibility cannot be changed, so
                        ' the sheet stays hidden. It then fails the visible test below and goes
                        ' through row and column trimming instead.
                        If Not xWorkbook.ProtectStructure Then
                            xVisibility(xSheet.Name) = xSheet.Visible
                            xSheet.Visible = Excel.XlSheetVisibility.xlSheetVisible
                            ' Only sheets unhidden here are recorded, by name, so that exactly
                            ' these are set back to their own visibility after every sheet is done.
                            xHiddenSheets.Add(xSheet.Name)
                        End If
                    End If

                    '删除自定义样式
                    If xDelStyle Then
                        ' Styles are walked from last to first so that deletions do not shift the
                        ' indexes still to come. This loop sits inside the sheet loop, so it runs
                        ' again for each unprotected sheet.
                        For iStyle = xWorkbook.Styles.Count To 1 Step -1
                            If Not xWorkbook.Styles(iStyle).BuiltIn Then
                                Try
                                    xWorkbook.Styles(iStyle).Delete()
                                    xChanged = True
                                Catch ex As Exception
                                    xStyleErrCount = xStyleErrCount + 1
                                End Try
                            End If
                        Next
                    End If

                    '删除图形（批注除外）
                    If xDelShape Then
                        For Each xShape As Excel.Shape In xSheet.Shapes
                            If xShape.Type = MsoShapeType.msoComment Then
                                Continue For
                            End If
                            Try
                                xShape.Delete()
                                xChanged = True
                            Catch ex As Exception
                                xShapeErrCount = xShapeErrCount + 1
                            End Try
                        Next
                    End If

                    ' A visible sheet with no non-blank cells has all its rows deleted in one step
                    ' rather than being trimmed.
                    If xSheet.Visible = Excel.XlSheetVisibility.xlSheetVisible AndAlso xApp.WorksheetFunction.CountA(xSheet.Cells) = 0 Then
                        '空表
                        xSheet.Rows.Delete()
                        xChanged = True
                    Else
                        wMaxRow = xSheet.Cells.Rows.Count
                        iMaxC = xSheet.Cells.Columns.Count
                        imaxR = Validation.ExcelHelper.GetLastRow(xSheet, 0)

                        ' Rows are scanned upward from the helper's last row until one with
                        ' content is found. If none is found, imaxR keeps the helper's value.
                        For wStopRow As Integer = imaxR To 1 Step -1
                            If ExcelExport.AddinGlobals.ExcelApp.WorksheetFunction.CountA(xSheet.Rows(wStopRow)) > 0 Then
                                imaxR = wStopRow
                                Exit For
                            End If
                        Next

                        '删除多余的行
                        If imaxR + 1 <= wMaxRow Then
                            Try
                                CallByName(xSheet.Rows(CStr(imaxR + 1) & ResourceStrings.StringTable.GetString(8970) & CStr(wMaxRow)), ResourceStrings.StringTable.GetString(38084), CallType.Method)
                                xChanged = True
                            Catch ex As Exception
                            End Try
                        End If

                        iLastC = GetLastColumn(xSheet)

                        ' Columns are scanned in the same way to find the last column that holds
                        ' content.
                        For wStopColumn As Integer = iLastC To 1 Step -1
                            If ExcelExport.AddinGlobals.ExcelApp.WorksheetFunction.CountA(xSheet.Columns(wStopColumn)) > 0 Then
                                iLastC = wStopColumn
                                Exit For
                            End If
                        Next

                        '删除多余的列
                        If iLastC + 1 <= iMaxC Then
                            Try
                                xSheet.Range(xSheet.Cells(1, iLastC + 1), xSheet.Cells(1, iMaxC)).EntireColumn.Delete()
                                xChanged = True
                            Catch ex As Exception
                            End Try
                        End If
                    End If
                Next

                '恢复隐藏的工作表
                If xHiddenSheets.Count > 0 Then
                    ' Each recorded sheet is set back to its original visibility, and an error
                    ' stops the remaining restores without affecting the run.
                    Try
                        For Each xSheetName As String In xHiddenSheets
                            CallByName(xWorkbook.Sheets(xSheetName), ResourceStrings.StringTable.GetString(133964), CallType.Let, xVisibility(xSheetName))
                        Next
                    Catch ex As Exception
                    End Try
                End If

                ' Workbooks that were open before the run stay open and unsaved. Those opened here
                ' are saved on close only when xChanged is set.
                If Not xOpenFullNames.Contains(xWorkbook.FullName) Then
                    xWorkbook.Close(xChanged)
                End If
            Next

            xApp.ScreenUpdating = True
            xApp.AskToUpdateLinks = True
            SetRunningState(False)
            ExcelExport.AddinGlobals.SelectionCache = Nothing

            ' Only counters above zero add a line to the summary, each one starting with the same
            ' resource prefix.
            xResult = CStr(IIf(xProtectedCount > 0, ResourceStrings.StringTable.GetString(105818) & String.Format(ResourceStrings.StringTable.GetString(176364), xProtectedCount), ""))
            xResult = CStr(xResult & IIf(xStyleErrCount > 0, ResourceStrings.StringTable.GetString(105818) & String.Format(ResourceStrings.StringTable.GetString(176416), xStyleErrCount), ""))
            xResult = CStr(xResult & IIf(xShapeErrCount > 0, ResourceStrings.StringTable.GetString(105818) & String.Format(ResourceStrings.StringTable.GetString(176472), xShapeErrCount), ""))

            MsgBox(ResourceStrings.StringTable.GetString(176528) & IIf(xResult <> "", xResult, ""), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))

            ' The form closes itself when the add-in is not initialized.
            If Not ExcelExport.AddinGlobals.IsInitialized Then
                Me.Close()
            End If
            xApp = Nothing
        Catch ex As Exception
            ' On an unexpected error, events and link prompts are turned back on and the error is
            ' reported. A workbook opened by this run is closed without saving, and any failure in
            ' that close is ignored.
            ExcelExport.AddinGlobals.ExcelApp.EnableEvents = True
            ReportError()
            ExcelExport.AddinGlobals.ExcelApp.AskToUpdateLinks = True
            Try
                If xWorkbook IsNot Nothing AndAlso Not xOpenFullNames.Contains(xWorkbook.FullName) Then xWorkbook.Close(False)
            Catch
            End Try
            SetRunningState(False)
        End Try
    End Sub

End Class
End Namespace
