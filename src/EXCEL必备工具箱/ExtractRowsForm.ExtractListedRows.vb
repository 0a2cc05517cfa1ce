Imports Microsoft.Office.Interop
Imports Microsoft.VisualBasic.CompilerServices

Namespace EXCEL必备工具箱
    Partial Public Class ExtractRowsForm
        Inherits Form

#Region "提取指定行"
        Public Sub 提取指定行()
            Dim A1 As Boolean = CheckBox1.Checked
            Dim 末列 As Integer = 0
            Dim o As Object = Nothing
            Dim g As Object = Nothing
            Dim 文本数组 As New List(Of String)
            Dim 加链接 As Boolean = Check1.Checked
            Dim 表名 As String = ""
            Dim rng As Excel.Range = Nothing
            Dim faket As New 进度
            Dim obj As Excel.Application
            Dim 行 As String '建立行号变量
            Dim 各包含行 As Integer
            Dim 有新格式 As Boolean
            Dim 超链接文本, 超链接地址, 子地址 As String
            Try
                obj = ExcelExport.AddinGlobals.ExcelApp
                If Not A1 Then
                    ' At most 65536 rows means the active workbook uses the smaller grid. In that
                    ' case, any source whose last five characters match either resource string is
                    ' refused before the result sheet is created.
                    If CType(obj.ActiveSheet, Excel.Worksheet).Rows.Count <= 65536 Then
                        有新格式 = False
                        ' WorkbookPaths and SheetTitles are read from index 1 and share the same
                        ' index k, so entry k of each describes one source sheet.
                        For i As Integer = 1 To UBound(ExcelExport.AddinGlobals.WorkbookPaths)
                            If LCase(Strings.Right(ExcelExport.AddinGlobals.WorkbookPaths(i), 5)) = ResourceStrings.StringTable.GetString(54920) Or LCase(Strings.Right(ExcelExport.AddinGlobals.WorkbookPaths(i), 5)) = ResourceStrings.StringTable.GetString(54934) Then
                                有新格式 = True
                                Exit For
                            End If
                        Next
                        If 有新格式 Then
                            MsgBox(ResourceStrings.StringTable.GetString(245184), MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(380))
                            Exit Sub
                        End If
                    End If
                End If

                ' With the structure protected, Sheets.Add would fail, so the run stops before
                ' anything is changed.
                If obj.ActiveWorkbook.ProtectStructure Then
                    MsgBox(ResourceStrings.StringTable.GetString(12860), MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If

                ' The result sheet goes in front of the first sheet. currentRow starts one above
                ' startRow so the first block lands on startRow.
                resultSheet = CType(obj.Sheets.Add(obj.Sheets(1)), Excel.Worksheet)
                currentRow = startRow - 1
                ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = False
                obj.ScreenUpdating = False
                faket.Show()
                Application.DoEvents()
                行 = txtRow.Text
                各包含行 = 0

                For k As Integer = 1 To UBound(ExcelExport.AddinGlobals.SheetTitles)
                    If A1 Then
                        faket.StatusLabel.Text = ExcelExport.AddinGlobals.SheetTitles(k)
                        Application.DoEvents()
                        faket.Show()
                        ws = CType(obj.Sheets(ExcelExport.AddinGlobals.SheetTitles(k)), Excel.Worksheet)
                    Else
                        faket.TitleLabel.Text = ExcelExport.AddinGlobals.SheetTitles(k)
                        Application.DoEvents()
                        faket.Show()
                        ' Only one outside workbook is held open at a time. A new file closes the
                        ' previous one without saving, so entries from one file reopen it unless
                        ' they are adjacent.
                        If ExcelExport.AddinGlobals.WorkbookPaths(k) = thisWB.FullName Then
                            ws = CType(thisWB.Sheets(ExcelExport.AddinGlobals.SheetTitles(k)), Excel.Worksheet)
                        ElseIf newWB Is Nothing Then
                            newWB = obj.Workbooks.Open(ExcelExport.AddinGlobals.WorkbookPaths(k))
                            ws = CType(newWB.Sheets(ExcelExport.AddinGlobals.SheetTitles(k)), Excel.Worksheet)
                        ElseIf ExcelExport.AddinGlobals.WorkbookPaths(k) = newWB.FullName Then
                            ws = CType(newWB.Sheets(ExcelExport.AddinGlobals.SheetTitles(k)), Excel.Worksheet)
                        Else
                            Clipboard.Clear()
                            newWB.Close(False)
                            newWB = obj.Workbooks.Open(ExcelExport.AddinGlobals.WorkbookPaths(k))
                            ws = CType(newWB.Sheets(ExcelExport.AddinGlobals.SheetTitles(k)), Excel.Worksheet)
                        End If
                    End If
                    CType(ws, Excel._Worksheet).Activate()

                    ' Only the first sheet supplies the header rows above startRow and the font
                    ' name and size later applied by Check3. If reading them fails, g and o stay
                    ' Nothing and the style step skips them.
                    If k = 1 Then
                        If startRow > 1 Then
                            CallByName(ws.Rows(ResourceStrings.StringTable.GetString(56528) & (startRow - 1)), ResourceStrings.StringTable.GetString(13302), CallType.Method)
                            resultSheet.Paste(resultSheet.Rows(ResourceStrings.StringTable.GetString(56528) & (startRow - 1)))
                        End If
                        Try
                            g = CallByName(CallByName(ws.Cells(startRow, 1), ResourceStrings.StringTable.GetString(45356), CallType.Get), ResourceStrings.StringTable.GetString(8238), CallType.Get)
                            o = CallByName(CallByName(ws.Cells(startRow, 1), ResourceStrings.StringTable.GetString(45356), CallType.Get), ResourceStrings.StringTable.GetString(78046), CallType.Get)
                        Catch ex As Exception
                        End Try
                    End If

                    rng = ws.Range(行).EntireRow
                    ' The count is taken once and reused for every sheet, since the same address 行
                    ' is applied to each.
                    If 各包含行 = 0 Then
                        各包含行 = ZHS(rng)
                    End If
                    rng.Copy()
                    表名 = CStr(CallByName(ws.Parent, ResourceStrings.StringTable.GetString(356954), CallType.Get) & ResourceStrings.StringTable.GetString(56172) & ws.Name)
                    ' Each block fills currentRow+1 to currentRow+各包含行. With startRow 2 and 各包含行
                    ' 3, the first block takes rows 2 to 4.
                    resultSheet.Paste(resultSheet.Rows((currentRow + 1) & ResourceStrings.StringTable.GetString(8970) & (currentRow + 各包含行)))

                    ' One entry per pasted row, later written down column 1 from startRow.
                    If 加链接 Then
                        For j As Integer = currentRow + 1 To currentRow + 各包含行
                            文本数组.Add(表名)
                        Next
                    End If

                    ' The block gets xlPasteValuesAndNumberFormats, so the result holds no
                    ' formulas tied to the source sheets.
                    NewLateBinding.LateCall(resultSheet.Rows((currentRow + 1) & ResourceStrings.StringTable.GetString(8970) & (currentRow + 各包含行)), Nothing, ResourceStrings.StringTable.GetString(38120), New Object() {Excel.XlPasteType.xlPasteValuesAndNumberFormats}, New String() {ResourceStrings.StringTable.GetString(38148)}, Nothing, Nothing, True)

                    If Check2.Checked Then
                        If CallByName(resultSheet.Cells(currentRow + 1, 1), ResourceStrings.StringTable.GetString(245618), CallType.Get) IsNot Nothing Then
                            CallByName(CallByName(resultSheet.Cells(currentRow + 1, 1), ResourceStrings.StringTable.GetString(245618), CallType.Get), ResourceStrings.StringTable.GetString(38084), CallType.Method)
                        End If
                        ' The note on the block's first cell names the source workbook and sheet.
                        ' It is scaled from its top-left corner by 2.5 and 0.7 to fit the three
                        ' lines.
                        NewLateBinding.LateCall(resultSheet.Cells(currentRow + 1, 1), Nothing, ResourceStrings.StringTable.GetString(12426), New Object() {ResourceStrings.StringTable.GetString(245636) & CallByName(ws.Parent, ResourceStrings.StringTable.GetString(8238), CallType.Get) & ControlChars.Lf & ResourceStrings.StringTable.GetString(245652) & CallByName(ws.Parent, ResourceStrings.StringTable.GetString(245668), CallType.Get) & ControlChars.Lf & ResourceStrings.StringTable.GetString(245680) & ws.Name}, New String() {ResourceStrings.StringTable.GetString(10214)}, Nothing, Nothing, True)
                        CallByName(CallByName(CallByName(resultSheet.Cells(currentRow + 1, 1), ResourceStrings.StringTable.GetString(245618), CallType.Get), ResourceStrings.StringTable.GetString(245698), CallType.Get), ResourceStrings.StringTable.GetString(245712), CallType.Method, 2.5, Microsoft.Office.Core.MsoTriState.msoFalse, Microsoft.Office.Core.MsoScaleFrom.msoScaleFromTopLeft)
                        CallByName(CallByName(CallByName(resultSheet.Cells(currentRow + 1, 1), ResourceStrings.StringTable.GetString(245618), CallType.Get), ResourceStrings.StringTable.GetString(245698), CallType.Get), ResourceStrings.StringTable.GetString(245736), CallType.Method, 0.7, Microsoft.Office.Core.MsoTriState.msoFalse, Microsoft.Office.Core.MsoScaleFrom.msoScaleFromTopLeft)
                    End If

                    If Check4.Checked Then
                        ' The first block gets a row inserted at startRow for its label, which
                        ' pushes the block down one row. Later labels use the row reserved by the
                        ' previous block. With startRow 2 and 各包含行 3, currentRow goes 1, 2, 3, 6,
                        ' and the next label sits on row 6 above rows 7 to 9.
                        If currentRow > startRow Then
                            CallByName(resultSheet.Cells(currentRow, 1), ResourceStrings.StringTable.GetString(44630), CallType.Let, ws.Name & ResourceStrings.StringTable.GetString(8970))
                        Else
                            CallByName(resultSheet.Rows(startRow), ResourceStrings.StringTable.GetString(129166), CallType.Method)
                            CallByName(resultSheet.Cells(startRow, 1), ResourceStrings.StringTable.GetString(44630), CallType.Let, ws.Name & ResourceStrings.StringTable.GetString(8970))
                            currentRow += 1
                            If 加链接 Then
                                文本数组.Insert(文本数组.Count - 各包含行, "")
                            End If
                        End If
                        currentRow += 1
                        If 加链接 Then
                            文本数组.Add("")
                        End If
                    End If
                    currentRow += 各包含行
                Next

                faket.Close()
                ' Copied rows may arrive hidden.
                resultSheet.Rows.Hidden = False
                末列 = Validation.ExcelHelper.GetLastColumn(resultSheet)
                CallByName(CallByName(resultSheet.Parent, ResourceStrings.StringTable.GetString(356974), CallType.Get, 1), ResourceStrings.StringTable.GetString(356992), CallType.Let, False)
                ' The last block reserved one label row that was never used, so step back to the
                ' last data row.
                If Check4.Checked Then
                    currentRow -= 1
                End If

                ' Zero means nothing was placed, and the range below would be invalid.
                If currentRow > 0 Then
                    rng = resultSheet.Range(resultSheet.Cells(startRow, 1), resultSheet.Cells(currentRow, 末列))
                    If 加链接 Then
                        CallByName(resultSheet.Columns(1), ResourceStrings.StringTable.GetString(124172), CallType.Method)
                        CallByName(resultSheet.Columns(1), ResourceStrings.StringTable.GetString(12460), CallType.Let, 30)
                        ' Range.Value needs a two-dimensional array for a column of values.
                        resultSheet.Range(resultSheet.Cells(startRow, 1), resultSheet.Cells(currentRow, 1)).Value = Validation.ExcelHelper.ToTwoDimensionalArray(文本数组.ToArray())
                        超链接文本 = ""
                        超链接地址 = ""
                        子地址 = ""
                        For j As Integer = startRow To currentRow
                            超链接文本 = 文本数组(j - startRow)
                            If 超链接文本 <> "" Then
                                超链接地址 = Split(超链接文本, ResourceStrings.StringTable.GetString(56172))(0)
                                子地址 = Split(超链接文本, ResourceStrings.StringTable.GetString(56172))(1)
                                resultSheet.Hyperlinks.Add(resultSheet.Cells(j, 1), 超链接地址, ResourceStrings.StringTable.GetString(21076) & 子地址 & ResourceStrings.StringTable.GetString(357028), , 超链接文本)
                            End If
                        Next
                        If startRow > 1 Then
                            CallByName(resultSheet.Cells(startRow - 1, 1), ResourceStrings.StringTable.GetString(21678), CallType.Let, ResourceStrings.StringTable.GetString(357040))
                        End If
                    End If
                    If Check3.Checked Then
                        ' Formats are cleared first so only the uniform font and thin borders
                        ' remain.
                        rng.ClearFormats()
                        If g IsNot Nothing Then
                            rng.Font.Name = g
                        End If
                        If o IsNot Nothing Then
                            rng.Font.Size = o
                        End If
                        rng.Borders.LineStyle = Excel.XlLineStyle.xlContinuous
                        rng.Borders.Weight = Excel.XlBorderWeight.xlThin
                    End If
                End If

                obj.CutCopyMode = 0
                obj.ScreenUpdating = True
                ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
                ' The selections are cleared, so the next run must choose sheets again.
                ExcelExport.AddinGlobals.WorkbookPaths = Nothing
                ExcelExport.AddinGlobals.SheetTitles = Nothing
                CType(resultSheet, Excel._Worksheet).Activate()
                MsgBox(ResourceStrings.StringTable.GetString(357104), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                obj = Nothing
                Err.Clear()
            Catch ex As Exception
                ' A workbook opened by this run is closed unsaved so it is not left open after a
                ' failure.
                If newWB IsNot Nothing Then
                    newWB.Close(False)
                    newWB = Nothing
                End If
                If faket IsNot Nothing Then
                    faket.Close()
                End If
                ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
                MsgBox(ex.Message, MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(380))
                GC.Collect()
            End Try
        End Sub
#End Region

    End Class
End Namespace
