Imports System.IO
Imports ExcelExport
Imports SheetExport
Imports Validation
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class LinkColoredCellsForm
        Inherits Form

        '按活动单元格颜色收集各工作表单元格，并以公式链接到所选工作簿的相同位置
        Private Sub ExportWorksheets()
            Dim targetColor As Integer
            Dim matchCount As Integer
            Dim warned As Boolean
            Dim workbook As Excel.Workbook
            Dim sheetName As String
            Dim otherWorkbookName As String
            Dim workbookFullName As String
            Dim sheet As Excel.Worksheet
            Dim sheetCells As Dictionary(Of String, String)
            Dim linkedSheets As Dictionary(Of String, String)
            Dim formulaTemplate As String
            Dim unionRange As Excel.Range
            Dim cell As Excel.Range
            Dim area As Excel.Range
            Dim cellAddress As String
            Dim formulaText As String
            Dim addresses As String()
            Dim formulas As Object(,)
            Dim workbookIndex As Integer
            Dim areaIndex As Integer
            Dim rowIndex As Integer
            Dim columnIndex As Integer
            Try
                ' If no last sheet name is known, refresh it once; if it is still empty, the form
                ' closes and the ZCTIP dialog is shown instead of running.
                If AddinGlobals.LastSheetName = "" Then
                    AddinGlobals.UpdateLastSheetName()
                    If AddinGlobals.LastSheetName = "" Then
                        Me.Close()
                        Call New ZCTIP().ShowDialog()
                        Exit Sub
                    End If
                End If
                If AddinGlobals.LastSheetName = "" Then Exit Sub

                If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                    MsgBox(ResourceStrings.StringTable.GetString(630326), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If

                targetColor = CInt(AddinGlobals.ExcelApp.ActiveCell.Interior.Color)
                ' 16777215 is &HFFFFFF (white). Either would match
                ' almost every cell in each UsedRange, so only a real fill colour is accepted.
                If targetColor = Excel.Constants.xlNone OrElse targetColor = 16777215 Then
                    MsgBox(ResourceStrings.StringTable.GetString(630362), MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(248062))
                    Me.Close()
                    Exit Sub
                End If

                If MsgBox(ResourceStrings.StringTable.GetString(631480), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, ResourceStrings.StringTable.GetString(380)) = MsgBoxResult.No Then
                    Me.Close()
                    Exit Sub
                End If

                matchCount = 0
                warned = False
                workbook = AddinGlobals.ExcelApp.ActiveWorkbook
                sheetName = ""
                otherWorkbookName = ""
                workbookFullName = workbook.FullName
                cellAddress = ""
                formulaText = ""
                sheet = Nothing
                ' The current workbook's full name is passed here, and the linking loop skips that
                ' same name so the workbook never links to itself.
                ExcelHelper.SelectWorkbooks(RadioFold.Checked, CheckOption.Checked, True, workbookFullName, ResourceStrings.StringTable.GetString(631608), ResourceStrings.StringTable.GetString(631640))

                ' A cancelled selection brings the form back with Me.Show instead of closing, so
                ' the user can change options and try again.
                If TypeName(AddinGlobals.SelectionCache) = ResourceStrings.StringTable.GetString(39952) AndAlso AddinGlobals.SelectionCache = False Then
                    Me.Show()
                    Exit Sub
                End If
                If AddinGlobals.SelectionCache Is Nothing OrElse CallByName(AddinGlobals.SelectionCache, ResourceStrings.StringTable.GetString(39970), CallType.Get) = 0 Then
                    MsgBox(ResourceStrings.StringTable.GetString(39986), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Me.Show()
                    Exit Sub
                End If

                StatusLabel.Text = ResourceStrings.StringTable.GetString(631674)
                WorkbookLabel.Text = AddinGlobals.ExcelApp.ActiveWorkbook.Name
                sheetCells = New Dictionary(Of String, String)
                SetControlsEnabled(True)
                ProgressBar1.Value = 0
                ' The bar goes up once per worksheet, so it reaches Maximum exactly when the scan
                ' ends.
                ProgressBar1.Maximum = workbook.Worksheets.Count

                '收集各工作表中颜色相同的单元格地址
                For Each sheet In workbook.Worksheets
                    sheetName = sheet.Name
                    SheetLabel.Text = sheetName
                    ProgressBar1.Value += 1
                    ' DoEvents lets a close request set _isClosing; each cancel point puts Excel's
                    ' settings back before leaving.
                    Application.DoEvents()
                    If _isClosing Then
                        AddinGlobals.ExcelApp.ScreenUpdating = True
                        AddinGlobals.ExcelApp.DisplayAlerts = True
                        AddinGlobals.ExcelApp.AskToUpdateLinks = True
                        AddinGlobals.ExcelApp.Calculation = Excel.XlCalculation.xlCalculationAutomatic
                        Exit Sub
                    End If
                    ' This visits every cell of UsedRange one at a time, so the cost grows with
                    ' the used area. That is why there is a one-time warning past 10000 matches.
                    For Each cell In sheet.UsedRange
                        If cell.Interior.Color = targetColor Then
                            matchCount += 1
                            ' The address is relative (no dollar signs) because it is pasted into
                            ' link formulas that point to the same cell in another workbook.
                            cellAddress = cell.Address(False, False, Excel.XlReferenceStyle.xlA1)
                            ' The warning is asked only once; answering Yes stops the whole run.
                            If Not warned AndAlso matchCount > 10000 Then
                                warned = True
                                If MsgBox(ResourceStrings.StringTable.GetString(631708), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, ResourceStrings.StringTable.GetString(380)) = MsgBoxResult.Yes Then
                                    Me.Close()
                                    AddinGlobals.ExcelApp.ScreenUpdating = True
                                    AddinGlobals.ExcelApp.DisplayAlerts = True
                                    AddinGlobals.ExcelApp.Calculation = Excel.XlCalculation.xlCalculationAutomatic
                                    Exit Sub
                                End If
                            End If
                            If sheetCells.Keys.Contains(sheetName) Then
                                sheetCells(sheetName) = sheetCells(sheetName) & ResourceStrings.StringTable.GetString(12048) & cellAddress
                            Else
                                sheetCells(sheetName) = cellAddress
                            End If
                        End If
                    Next
                Next

                linkedSheets = New Dictionary(Of String, String)
                L1.Text = ResourceStrings.StringTable.GetString(631844)
                ' Manual calculation, no screen updates and no alerts are used while formulas are
                ' written. Every exit path below turns them back on.
                AddinGlobals.ExcelApp.Calculation = Excel.XlCalculation.xlCalculationManual
                AddinGlobals.ExcelApp.ScreenUpdating = False
                AddinGlobals.ExcelApp.DisplayAlerts = False
                ExcelSheetExporter.PrepareWorkbook(workbook, 1)
                ProgressBar1.Value = 0
                ' The selection array is read from index 1 to its upper bound. The bar only goes
                ' up for workbooks other than the current one, so it may stop short of Maximum.
                ProgressBar1.Maximum = UBound(AddinGlobals.SelectionCache, 1)

                '检查所选工作簿中哪些工作表可以链接
                For workbookIndex = 1 To UBound(AddinGlobals.SelectionCache, 1)
                    otherWorkbookName = CStr(AddinGlobals.SelectionCache(workbookIndex))
                    If otherWorkbookName <> workbookFullName Then
                        WorkbookLabel.Text = otherWorkbookName
                        ProgressBar1.Value += 1
                        Application.DoEvents()
                        If _isClosing Then
                            AddinGlobals.ExcelApp.ScreenUpdating = True
                            AddinGlobals.ExcelApp.DisplayAlerts = True
                            AddinGlobals.ExcelApp.AskToUpdateLinks = True
                            AddinGlobals.ExcelApp.Calculation = Excel.XlCalculation.xlCalculationAutomatic
                            Exit Sub
                        End If
                        For Each sheetName In sheetCells.Keys
                            SheetLabel.Text = sheetName
                            Application.DoEvents()
                            If _isClosing Then
                                AddinGlobals.ExcelApp.ScreenUpdating = True
                                AddinGlobals.ExcelApp.DisplayAlerts = True
                                AddinGlobals.ExcelApp.AskToUpdateLinks = True
                                AddinGlobals.ExcelApp.Calculation = Excel.XlCalculation.xlCalculationAutomatic
                                Exit Sub
                            End If
                            ' Probe: a link formula is written to the sheet's first matched cell
                            ' and read back. If the text still holds the sheet name with either
                            ' expected suffix, the other workbook is taken to have that sheet.
                            sheet = CType(workbook.Worksheets(sheetName), Excel.Worksheet)
                            cellAddress = sheetCells(sheetName).Split(","c)(0)
                            ' Any failure here only leaves this sheet unlinked for this workbook;
                            ' it does not reach the outer handler. The probe formula itself is
                            ' replaced later, because every sheet in sheetCells is cleared and
                            ' rewritten.
                            Try
                                sheet.Range(cellAddress).Formula = ResourceStrings.StringTable.GetString(581814) & Path.GetDirectoryName(otherWorkbookName) & ResourceStrings.StringTable.GetString(168880) & Path.GetFileName(otherWorkbookName) & ResourceStrings.StringTable.GetString(21486) & sheetName & ResourceStrings.StringTable.GetString(43588) & cellAddress
                                formulaText = CStr(sheet.Range(cellAddress).Formula)
                                If formulaText.Contains(ResourceStrings.StringTable.GetString(21486) & sheetName & ResourceStrings.StringTable.GetString(43588)) OrElse formulaText.Contains(ResourceStrings.StringTable.GetString(21486) & sheetName & ResourceStrings.StringTable.GetString(50220)) Then
                                    If linkedSheets.Keys.Contains(otherWorkbookName) Then
                                        linkedSheets(otherWorkbookName) = linkedSheets(otherWorkbookName) & ResourceStrings.StringTable.GetString(26844) & sheetName
                                    Else
                                        linkedSheets(otherWorkbookName) = sheetName
                                    End If
                                End If
                            Catch ex As Exception
                            End Try
                        Next
                    End If
                Next

                L1.Text = ResourceStrings.StringTable.GetString(631896)
                WorkbookLabel.Text = AddinGlobals.ExcelApp.ActiveWorkbook.Name
                ProgressBar1.Value = 0
                ProgressBar1.Maximum = sheetCells.Keys.Count
                formulaTemplate = ""
                unionRange = Nothing
                area = Nothing

                '写入汇总公式
                For Each sheetName In sheetCells.Keys
                    L3.Text = sheetName
                    formulaTemplate = ""
                    ' One template is built per sheet from every workbook that passed the probe.
                    ' The first workbook uses the opening prefix and later ones use the joining
                    ' text. If no workbook qualifies, the template stays empty and the matched
                    ' cells end up blank.
                    For Each otherWorkbookName In linkedSheets.Keys
                        If linkedSheets(otherWorkbookName).Split("|"c).Contains(sheetName) Then
                            If formulaTemplate = "" Then
                                formulaTemplate = ResourceStrings.StringTable.GetString(581814) & Path.GetDirectoryName(otherWorkbookName) & ResourceStrings.StringTable.GetString(168880) & Path.GetFileName(otherWorkbookName) & ResourceStrings.StringTable.GetString(21486) & sheetName & ResourceStrings.StringTable.GetString(631926)
                            Else
                                formulaTemplate = formulaTemplate & ResourceStrings.StringTable.GetString(631940) & Path.GetDirectoryName(otherWorkbookName) & ResourceStrings.StringTable.GetString(168880) & Path.GetFileName(otherWorkbookName) & ResourceStrings.StringTable.GetString(21486) & sheetName & ResourceStrings.StringTable.GetString(631926)
                            End If
                        End If
                    Next
                    ProgressBar1.Value += 1
                    Application.DoEvents()
                    If _isClosing Then
                        AddinGlobals.ExcelApp.ScreenUpdating = True
                        AddinGlobals.ExcelApp.DisplayAlerts = True
                        AddinGlobals.ExcelApp.AskToUpdateLinks = True
                        AddinGlobals.ExcelApp.Calculation = Excel.XlCalculation.xlCalculationAutomatic
                        Exit Sub
                    End If
                    sheet = CType(workbook.Worksheets(sheetName), Excel.Worksheet)
                    unionRange = Nothing
                    ' Union groups next-to-each-other cells into areas, so each block is written
                    ' in one call instead of cell by cell. All addresses come from the same sheet,
                    ' as Union needs.
                    addresses = sheetCells(sheetName).Split(","c)
                    For Each cellAddress In addresses
                        area = sheet.Range(cellAddress)
                        If unionRange Is Nothing Then
                            unionRange = area
                        Else
                            unionRange = AddinGlobals.ExcelApp.Union(unionRange, area)
                        End If
                    Next
                    If unionRange IsNot Nothing Then
                        ' Old values are cleared first, so no earlier content or probe formula is
                        ' left behind.
                        unionRange.Value = Nothing
                        For areaIndex = 1 To unionRange.Areas.Count
                            Application.DoEvents()
                            If _isClosing Then
                                AddinGlobals.ExcelApp.ScreenUpdating = True
                                AddinGlobals.ExcelApp.DisplayAlerts = True
                                AddinGlobals.ExcelApp.AskToUpdateLinks = True
                                AddinGlobals.ExcelApp.Calculation = Excel.XlCalculation.xlCalculationAutomatic
                                Exit Sub
                            End If
                            area = unionRange.Areas(areaIndex)
                            ' A one-cell area has a single scalar Formula, not an array, so it is
                            ' handled on its own.
                            If area.Rows.Count = 1 AndAlso area.Columns.Count = 1 Then
                                cellAddress = area.Address(False, False, Excel.XlReferenceStyle.xlA1)
                                area.Formula = formulaTemplate.Replace(ResourceStrings.StringTable.GetString(631950), cellAddress)
                            Else
                                ' A multi-cell area's Formula is a 1-based 2-D array. Each element
                                ' gets the template with that cell's own relative reference, then
                                ' the area is written back once. For example, a 3x2 block takes
                                ' one write instead of six.
                                formulas = CType(area.Formula, Object(,))
                                For rowIndex = 1 To area.Rows.Count
                                    For columnIndex = 1 To area.Columns.Count
                                        formulas(rowIndex, columnIndex) = formulaTemplate.Replace(ResourceStrings.StringTable.GetString(631950), CStr(CallByName(area(rowIndex, columnIndex), ResourceStrings.StringTable.GetString(44612), CallType.Get, False, False)))
                                    Next
                                Next
                                area.Formula = formulas
                            End If
                        Next
                    End If
                Next

                ExcelSheetExporter.LogAction(ResourceStrings.StringTable.GetString(631960))
                SetControlsEnabled(False)
                ' Settings are restored before the form closes, and the finish message comes last.
                AddinGlobals.ExcelApp.DisplayAlerts = True
                AddinGlobals.ExcelApp.ScreenUpdating = True
                AddinGlobals.ExcelApp.Calculation = Excel.XlCalculation.xlCalculationAutomatic
                Me.Close()
                MsgBox(ResourceStrings.StringTable.GetString(631988), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
            Catch ex As Exception
                ' Any unexpected error ends here, and the application state is restored.
                AddinGlobals.RestoreExcelState()
            End Try
        End Sub

    End Class
End Namespace
