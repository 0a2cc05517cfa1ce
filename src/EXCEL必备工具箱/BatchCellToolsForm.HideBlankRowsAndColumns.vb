Imports Excel = Microsoft.Office.Interop.Excel
Imports ResourceStrings

Namespace EXCEL必备工具箱
Partial Public Class BatchCellToolsForm
    Inherits System.Windows.Forms.Form

    Private Sub HideBlankRowsAndColumns(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ExcelExport.AddinGlobals.GetKeyState(17) < 0 Then
            Dim helpForm As New HelpForm
            helpForm.Tag = CallByName(sender, GetResourceString(107170), CallType.Get)
            helpForm.Show()
            Exit Sub
        End If
        Try
            Dim scopeText As String = ""
            Dim answer As Integer
            Dim lastRow As Integer
            Dim lastCol As Integer
            Dim app As Excel.Application
            Dim activeSheet As Excel.Worksheet
            Dim targetRange As Excel.Range
            Dim cell As Excel.Range
            Dim rowRange As Excel.Range
            Dim colRange As Excel.Range
            Dim isWholeSheet As Boolean
            Dim filterNote As String
            Dim sheet As Excel.Worksheet
            Dim sheetObj As Object
            Dim sheetCount As Integer
            Dim idx As Integer
            Dim lastCell As Object

            If FirstRadioButton.Checked Then
                scopeText = GetResourceString(29522)
            End If
            If SheetScopeOption.Checked Then
                scopeText = StringTable.GetString(16058)
            End If
            If WorkbookScopeOption.Checked Then
                scopeText = StringTable.GetString(174082)
            End If

            answer = MsgBox(GetResourceString(669092) & scopeText & GetResourceString(669106), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, GetResourceString(669124))
            If answer = MsgBoxResult.No Then
                Exit Sub
            End If

            app = ExcelExport.AddinGlobals.ExcelApp
            activeSheet = app.ActiveSheet

            '选定区域
            If FirstRadioButton.Checked Then
                targetRange = app.Selection
                If targetRange.Address = app.Cells.Address Then
                    isWholeSheet = True
                End If
                targetRange = app.Intersect(app.Selection, activeSheet.UsedRange)
                If targetRange Is Nothing Then
                    Exit Sub
                End If
                If activeSheet.ProtectContents Then
                    MsgBox(GetResourceString(669136), MsgBoxStyle.Information, StringTable.GetString(380))
                    Exit Sub
                End If

                rowRange = Nothing
                SheetExport.ExcelSheetExporter.SaveRangeState(targetRange, 4)
                For Each cell In targetRange
                    If CBool(cell.EntireRow.Hidden) Then
                        If rowRange Is Nothing Then
                            rowRange = app.Rows(cell.Row)
                        Else
                            rowRange = app.Union(rowRange, app.Rows(cell.Row))
                        End If
                    End If
                Next

                colRange = Nothing
                For Each cell In targetRange
                    If CBool(cell.EntireColumn.Hidden) Then
                        If colRange Is Nothing Then
                            colRange = app.Columns(cell.Column)
                        Else
                            colRange = app.Union(colRange, app.Columns(cell.Column))
                        End If
                    End If
                Next

                If isWholeSheet Then
                    app.Rows.Hidden = False
                    app.Columns.Hidden = False
                    If IsFilterModeOn(activeSheet) Then
                        ShowAllSheetData(activeSheet)
                    End If
                End If

                filterNote = CStr(IIf(activeSheet.FilterMode, StringTable.GetString(669172), ""))

                If rowRange IsNot Nothing Then
                    SheetExport.ExcelSheetExporter.PrepareDelete(rowRange, True)
                    Try
                        rowRange.Delete()
                    Catch ex As Exception
                        MsgBox(filterNote & rowRange.Address(False, False) & StringTable.GetString(669204), MsgBoxStyle.Information, StringTable.GetString(380))
                    End Try
                End If

                If colRange IsNot Nothing Then
                    SheetExport.ExcelSheetExporter.PrepareDelete(colRange, False)
                    Try
                        colRange.Delete()
                    Catch ex As Exception
                        MsgBox(filterNote & colRange.Address(False, False) & GetResourceString(669204), MsgBoxStyle.Information, StringTable.GetString(380))
                    End Try
                End If
            End If

            '当前工作表
            If SheetScopeOption.Checked Then
                sheet = activeSheet
                If sheet.ProtectContents Then
                    MsgBox(StringTable.GetString(669136), MsgBoxStyle.Information, StringTable.GetString(380))
                    Exit Sub
                End If
                SheetExport.ExcelSheetExporter.SaveRangeState(sheet.UsedRange, 4)
                lastRow = CInt(CallByName(sheet.UsedRange.Cells(sheet.UsedRange.Cells.Count), GetResourceString(43732), CallType.Get))
                lastCol = CInt(CallByName(sheet.UsedRange.Cells(sheet.UsedRange.Cells.Count), StringTable.GetString(8954), CallType.Get))

                rowRange = Nothing
                For idx = 1 To lastRow
                    If CBool(CallByName(sheet.Rows(idx), GetResourceString(38530), CallType.Get)) Then
                        If rowRange Is Nothing Then
                            rowRange = sheet.Rows(idx)
                        Else
                            rowRange = ExcelExport.AddinGlobals.ExcelApp.Union(rowRange, sheet.Rows(idx))
                        End If
                    End If
                Next

                colRange = Nothing
                For idx = 1 To lastCol
                    If CBool(CallByName(sheet.Columns(idx), StringTable.GetString(38530), CallType.Get)) Then
                        If colRange Is Nothing Then
                            colRange = sheet.Columns(idx)
                        Else
                            colRange = ExcelExport.AddinGlobals.ExcelApp.Union(colRange, sheet.Columns(idx))
                        End If
                    End If
                Next

                sheet.Rows.Hidden = False
                sheet.Columns.Hidden = False
                If IsFilterModeOn(sheet) Then
                    ShowAllSheetData(sheet)
                End If

                If rowRange IsNot Nothing Then
                    SheetExport.ExcelSheetExporter.PrepareDelete(rowRange, True)
                    rowRange.Delete()
                End If
                If colRange IsNot Nothing Then
                    SheetExport.ExcelSheetExporter.PrepareDelete(colRange, False)
                    colRange.Delete()
                End If
                sheet = Nothing
            End If

            '整个工作簿
            If GetFormatOptionThree(Me).Checked Then
                SheetExport.ExcelSheetExporter.SaveWorkbookState(app.ActiveWorkbook, 5)
                sheetCount = app.Sheets.Count
                For answer = 1 To sheetCount
                    sheetObj = app.Sheets(answer)
                    If CBool(CallByName(sheetObj, StringTable.GetString(125408), CallType.Get)) Then
                        MsgBox(CallByName(sheetObj, GetResourceString(8238), CallType.Get) & StringTable.GetString(669136), MsgBoxStyle.Information, GetResourceString(380))
                    Else
                        lastCell = CallByName(CallByName(sheetObj, StringTable.GetString(49280), CallType.Get), GetResourceString(125292), CallType.Get, CallByName(CallByName(CallByName(sheetObj, StringTable.GetString(49280), CallType.Get), StringTable.GetString(125292), CallType.Get), StringTable.GetString(51180), CallType.Get))
                        lastRow = CInt(CallByName(lastCell, GetResourceString(43732), CallType.Get))
                        lastCell = CallByName(CallByName(sheetObj, StringTable.GetString(49280), CallType.Get), StringTable.GetString(125292), CallType.Get, CallByName(CallByName(CallByName(sheetObj, StringTable.GetString(49280), CallType.Get), GetResourceString(125292), CallType.Get), StringTable.GetString(51180), CallType.Get))
                        lastCol = CInt(CallByName(lastCell, StringTable.GetString(8954), CallType.Get))

                        rowRange = Nothing
                        For idx = 1 To lastRow
                            If CBool(CallByName(CallByName(sheetObj, StringTable.GetString(132526), CallType.Get, idx), GetResourceString(38530), CallType.Get)) Then
                                If rowRange Is Nothing Then
                                    rowRange = CallByName(sheetObj, GetResourceString(132526), CallType.Get, idx)
                                Else
                                    rowRange = ExcelExport.AddinGlobals.ExcelApp.Union(rowRange, CallByName(sheetObj, GetResourceString(132526), CallType.Get, idx))
                                End If
                            End If
                        Next

                        colRange = Nothing
                        For idx = 1 To lastCol
                            If CBool(CallByName(CallByName(sheetObj, StringTable.GetString(193948), CallType.Get, idx), StringTable.GetString(38530), CallType.Get)) Then
                                If colRange Is Nothing Then
                                    colRange = CallByName(sheetObj, GetResourceString(193948), CallType.Get, idx)
                                Else
                                    colRange = ExcelExport.AddinGlobals.ExcelApp.Union(colRange, CallByName(sheetObj, StringTable.GetString(193948), CallType.Get, idx))
                                End If
                            End If
                        Next

                        CallByName(CallByName(sheetObj, StringTable.GetString(132526), CallType.Get), StringTable.GetString(38530), CallType.Let, False)
                        CallByName(CallByName(sheetObj, StringTable.GetString(193948), CallType.Get), StringTable.GetString(38530), CallType.Let, False)
                        If CBool(CallByName(sheetObj, GetResourceString(669254), CallType.Get)) Then
                            CallByName(sheetObj, StringTable.GetString(669278), CallType.Method)
                        End If

                        If rowRange IsNot Nothing Then
                            SheetExport.ExcelSheetExporter.PrepareDelete(rowRange, True)
                            rowRange.Delete()
                        End If
                        If colRange IsNot Nothing Then
                            SheetExport.ExcelSheetExporter.PrepareDelete(colRange, False)
                            colRange.Delete()
                        End If
                    End If
                    sheetObj = Nothing
                Next
            End If

            app = Nothing
            SheetExport.ExcelSheetExporter.LogAction(GetResourceString(669304))
            MsgBox(scopeText & StringTable.GetString(669324), MsgBoxStyle.Information, StringTable.GetString(380))
            If GetNotClosingCheckBox(Me).Checked Then
                Me.Focus()
            Else
                Me.Close()
            End If
        Catch ex As Exception
            AddinGlobals.RestoreExcelState()
        End Try
    End Sub
End Class
End Namespace
