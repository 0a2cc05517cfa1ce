Imports System.IO
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class ConsolidateWorkbooksForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' The dialog's headers name the source ranges, and each source sheet becomes a row keyed
        ''' by file, sheet and, when present, folder. Existing keys are refreshed in place, or new
        ''' rows are appended.
        ''' </summary>
        Private Sub ConsolidateWorkbooks(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Dim destSheet, srcSheet As Excel.Worksheet
            Dim destBook, srcBook As Excel.Workbook
            Dim cellText, rangeAddress As String
            Dim fileIndex, x, y, lastCol As Integer
            Dim keyRange As Excel.Range
            Dim sheetFilters(), addresses() As String
            Dim hasAddress, useActiveBook As Boolean
            Dim row As Integer
            Dim deleteEmptyRows As Boolean
            Dim bookKey As String
            Dim lastRow As Integer
            Dim app As Excel.Application
            Dim firstCell As Excel.Range
            Dim openNames As List(Of String)
            Dim bookName, extraNote As String
            Dim sheetCount, keyCount, lastFile, sheetTotal As Integer
            Dim rows As List(Of Integer)
            Dim openFullNames As List(Of String)
            Dim markRange As Excel.Range
            Dim errText As String
            Dim folderText As String
            Dim progress As 进度
            Dim mode As String
            Dim activeSheet As Excel.Worksheet

            Try
                mode = ""
                folderText = ""
                progress = New 进度()

                If CBool(Option1.Checked) Then
                    useActiveBook = True
                Else
                    useActiveBook = False
                End If

                If CBool(GetCheck1(Me)) Then
                    deleteEmptyRows = True
                Else
                    deleteEmptyRows = False
                End If

                app = ExcelExport.AddinGlobals.ExcelApp
                If GetWorkbookCount(app.Workbooks) = 0 Then
                    MsgBox(StringResources.StringResources.GetString(657898), MsgBoxStyle.Information, GetResourceText(380))
                    Exit Sub
                End If

                destSheet = app.ActiveSheet
                destBook = app.ActiveWorkbook
                lastCol = CInt(GetRangeCount(destSheet.UsedRange.Columns) + CallByName(destSheet.UsedRange.Cells(1), StringResources.StringResources.GetString(8954), CallType.Get) - 1)
                ' The arrays are indexed by column number. Since New String(n) has bounds 0 to n,
                ' column lastCol is a valid index.
                sheetFilters = New String(lastCol) {}
                addresses = New String(lastCol) {}

                '读取标题行中的取数地址
                For x = lastCol To _sheetCount Step -1
                    markRange = destSheet.Cells(_pageIndex, x)
                    ' Only header cells whose value has the type named by the resource are parsed.
                    ' Other cells are passed over without an error mark.
                    If TypeName(markRange.Value) = CStr(GetResourceText(10292)) Then
                        cellText = CStr(markRange.Value)
                        If cellText <> "" Then
                            ' A header that has neither the leading nor the trailing marker is
                            ' flagged on its cell and not used.
                            If Strings.Left(cellText, 1) = StringResources.StringResources.GetString(43570) Or Strings.Right(cellText, 1) = CStr(GetResourceText(21486)) Then
                                If InStr(cellText, CStr(GetResourceText(8970))) <> 0 Then
                                    errText = CStr(GetResourceText(657948))
                                    ErrSZ(markRange, errText)
                                Else
                                    ' The first and last characters are both dropped, whichever
                                    ' marker matched. A 7-character text keeps its middle 5
                                    ' characters.
                                    cellText = Mid(cellText, 2, Len(cellText) - 2)
                                    If InStr(cellText, CStr(GetResourceText(50220))) <= 0 Then
                                        If Not DzTEST(cellText) Then
                                            errText = cellText & StringResources.StringResources.GetString(657924)
                                            ErrSZ(markRange, errText)
                                        Else
                                            ' An address without a sheet name is read from every
                                            ' source sheet.
                                            addresses(x) = cellText
                                        End If
                                    Else
                                        ' With the separator at position 4 of a 9-character text,
                                        ' the address is the last 5 characters and the sheet
                                        ' filter is the first 3.
                                        rangeAddress = Strings.Right(cellText, Len(cellText) - InStr(cellText, CStr(GetResourceText(50220))))
                                        If Not DzTEST(rangeAddress) Then
                                            errText = rangeAddress & StringResources.StringResources.GetString(657924)
                                            ErrSZ(markRange, errText)
                                        Else
                                            ' An address with a sheet name is read only from the
                                            ' sheet with exactly that name. Other sheets leave
                                            ' that column empty.
                                            sheetFilters(x) = Strings.Left(cellText, InStr(cellText, CStr(GetResourceText(50220))) - 1)
                                            addresses(x) = rangeAddress
                                        End If
                                    End If
                                End If
                            Else
                                errText = StringResources.StringResources.GetString(657982)
                                ErrSZ(markRange, errText)
                            End If
                        End If
                    End If
                Next

                ' At least one usable address is required. Without one the run stops before the
                ' header row and data area are written.
                For x = _sheetCount To lastCol
                    If addresses(x) <> "" Then
                        hasAddress = True
                        Exit For
                    End If
                Next

                If Not hasAddress Then
                    MsgBox(StringResources.StringResources.GetString(658042) & CStr(_pageIndex) & StringResources.StringResources.GetString(658060) & Mid(StringResources.StringResources.GetString(209518), _sheetCount, 1) & StringResources.StringResources.GetString(658072) & Mid(StringResources.StringResources.GetString(209518), _sheetCount, 1) & CStr(_pageIndex) & StringResources.StringResources.GetString(658080), MsgBoxStyle.Critical, StringResources.StringResources.GetString(658124))
                    Exit Sub
                End If

                ' The comment on the first cell is created and sized only once. Its text is
                ' rewritten on every run.
                firstCell = app.Cells(1)
                If Validation.ExcelHelper.GetCellComment(firstCell) = "" Then
                    firstCell.AddComment()
                    firstCell.Comment.Shape.ScaleHeight(0.5F, Microsoft.Office.Core.MsoTriState.msoFalse, Microsoft.Office.Core.MsoScaleFrom.msoScaleFromTopLeft)
                    firstCell.Comment.Shape.ScaleWidth(3.0F, Microsoft.Office.Core.MsoTriState.msoFalse, Microsoft.Office.Core.MsoScaleFrom.msoScaleFromTopLeft)
                End If
                firstCell.Comment.Text(CStr(GetResourceText(657782)) & _pageIndex.ToString() & CStr(GetResourceText(12048)) & _sheetCount.ToString() & StringResources.StringResources.GetString(657830))

                destSheet.Cells(_pageIndex, 1) = StringResources.StringResources.GetString(658154)
                destSheet.Cells(_pageIndex, 2) = StringResources.StringResources.GetString(424052)
                ' Column 3 holds the folder only when data starts after column 3. Otherwise column
                ' 3 is a data column.
                If _sheetCount > 3 Then
                    destSheet.Cells(_pageIndex, 3) = StringResources.StringResources.GetString(550276)
                End If

                If CBool(QCGS.Checked) Then
                    destSheet.Cells.Font.Size = 9
                    CallByName(destSheet.Columns(1), StringResources.StringResources.GetString(12460), CallType.Let, 25)
                    CallByName(destSheet.Columns(2), StringResources.StringResources.GetString(12460), CallType.Let, 10)
                    app.ActiveWindow.SplitRow = _pageIndex
                    SetSplitColumn(app.ActiveWindow, 2)
                    app.ActiveWindow.FreezePanes = True
                End If

                ' Everything from the first data column rightward and below the header row is
                ' cleared, but the key columns to its left are kept. That is why the key check
                ' that follows can still find earlier file and sheet names and switch to update
                ' mode.
                app.Range(destSheet.Cells(_pageIndex + 1, _sheetCount), app.Cells(destSheet.Rows.Count, GetRangeCount(destSheet.Columns))).ClearContents()

                '已有关键字时按原有行更新
                keyRange = app.Intersect(destSheet.UsedRange, destSheet.Range(destSheet.Cells(_pageIndex + 1, 1), destSheet.Cells(destSheet.Rows.Count, 2)))
                If keyRange IsNot Nothing Then
                    keyCount = GetRangeCount(keyRange.Cells)
                    For x = 1 To keyCount
                        If Trim(CStr(CallByName(keyRange.Cells(x), StringResources.StringResources.GetString(50032), CallType.Get))) <> "" Then
                            mode = StringResources.StringResources.GetString(658168)
                            Exit For
                        End If
                    Next
                End If

                If mode <> CStr(GetResourceText(658168)) Then
                    mode = StringResources.StringResources.GetString(658180)
                End If

                ' The dialog is hidden before the file selection and the long work that follows.
                Me.Hide()
                row = _pageIndex

                If useActiveBook Then
                    ' The loops below start at index 1, so the first element is a blank
                    ' placeholder and the active book is the only file.
                    ExcelExport.AddinGlobals.SelectionCache = ToStringArray(New List(Of String) From {"", destBook.FullName})
                Else
                    Validation.ExcelHelper.SelectSourceFiles(CBool(GetConfirmCheck(Me)), CBool(Czml.Checked), True, "", CStr(GetResourceText(28018)), StringResources.StringResources.GetString(24354))
                    ' When the selection returns the value that the resource type names and that
                    ' value is False, the form closes without changes.
                    If TypeName(ExcelExport.AddinGlobals.SelectionCache) = StringResources.StringResources.GetString(39952) Then
                        If ExcelExport.AddinGlobals.SelectionCache = False Then
                            Me.Close()
                            Exit Sub
                        End If
                    End If
                    If ExcelExport.AddinGlobals.SelectionCache Is Nothing OrElse CallByName(ExcelExport.AddinGlobals.SelectionCache, StringResources.StringResources.GetString(39970), CallType.Get) = 0 Then
                        MsgBox(StringResources.StringResources.GetString(39986), MsgBoxStyle.Information, StringResources.StringResources.GetString(380))
                        Me.Close()
                        Exit Sub
                    End If
                End If

                ' Both lists are taken before any file is opened here. Books found in them are
                ' used as they are and never closed. Only books opened by this run are closed, and
                ' they are closed without saving.
                openFullNames = Validation.ExcelHelper.GetOpenWorkbookNames(True)
                openNames = Validation.ExcelHelper.GetOpenWorkbookNames(False)
                bookName = ""
                app.ScreenUpdating = False
                app.AskToUpdateLinks = False
                SetControlsEnabled(True)

                If mode = StringResources.StringResources.GetString(658180) Then
                    '逐个工作簿、逐个工作表追加新行
                    lastFile = UBound(ExcelExport.AddinGlobals.SelectionCache, 1)
                    For fileIndex = 1 To lastFile
                        bookName = Path.GetFileName(CStr(ExcelExport.AddinGlobals.SelectionCache(fileIndex)))
                        ' A book whose full path is already open is reused. A book whose file name
                        ' is open but from another folder cannot be opened beside it, because
                        ' Excel allows only one open workbook per name, so that file is skipped
                        ' with a message.
                        If openFullNames.Contains(CStr(ExcelExport.AddinGlobals.SelectionCache(fileIndex))) Then
                            srcBook = app.Workbooks(bookName)
                        ElseIf openNames.Contains(Path.GetFileName(CStr(ExcelExport.AddinGlobals.SelectionCache(fileIndex)))) Then
                            MsgBox(GetResourceText(28108) & IIf(ExcelExport.AddinGlobals.IsWpsHost, StringResources.StringResources.GetString(28132), StringResources.StringResources.GetString(28142)) & StringResources.StringResources.GetString(28156) & GetResourceText(28186) & StringResources.StringResources.GetString(28186) & StringResources.StringResources.GetString(28194) & Path.GetFileName(CStr(ExcelExport.AddinGlobals.SelectionCache(fileIndex))) & StringResources.StringResources.GetString(28218) & ExcelExport.AddinGlobals.SelectionCache(fileIndex) & StringResources.StringResources.GetString(28232), MsgBoxStyle.Critical, StringResources.StringResources.GetString(380))
                            Continue For
                        Else
                            activeSheet = ExcelExport.AddinGlobals.ExcelApp.ActiveSheet
                            Validation.ExcelHelper.PrepareSheet(activeSheet, True)
                            srcBook = app.Workbooks.Open(CStr(ExcelExport.AddinGlobals.SelectionCache(fileIndex)), False)
                        End If

                        ' TopMost is set and then cleared so the progress window comes to the
                        ' front once without staying above other windows.
                        progress.TopMost = True
                        progress.Show()
                        progress.TopMost = False

                        sheetCount = GetSheetCount(srcBook.Sheets)
                        For x = 1 To sheetCount
                            ' The row counter moves on for every sheet, including the summary
                            ' sheet that is skipped below. That row keeps only its book key, and
                            ' it is removed when empty rows are deleted.
                            row = row + 1
                            ' The summary workbook is written as a fixed marker instead of its
                            ' name. Update mode maps that marker back to the summary book's full
                            ' path.
                            If srcBook.FullName <> destBook.FullName Then
                                CallByName(destSheet.Cells(row, 1), CStr(GetResourceText(21678)), CallType.Let, srcBook.Name)
                            Else
                                CallByName(destSheet.Cells(row, 1), StringResources.StringResources.GetString(21678), CallType.Let, StringResources.StringResources.GetString(259466))
                            End If
                            srcSheet = srcBook.Sheets(x)
                            If _sheetCount > 3 Then
                                CallByName(destSheet.Cells(row, 3), CStr(GetResourceText(21678)), CallType.Let, srcBook.Path)
                            End If

                            progress.Show()
                            progress.TitleLabel.Text = srcBook.Name
                            GetProgressValue(progress).Text = srcSheet.Name
                            ' DoEvents lets a click on the cancel control be handled before the
                            ' flag is checked.
                            Application.DoEvents()

                            ' Cancelling restores the application settings and stops. Rows written
                            ' so far stay on the sheet.
                            If _cancelRequested Then
                                ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                                ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
                                ExcelExport.AddinGlobals.ExcelApp.AskToUpdateLinks = True
                                If Not openFullNames.Contains(srcBook.FullName) Then
                                    srcBook.Close(False)
                                End If
                                SetControlsEnabled(False)
                                progress.Close()
                                Exit Sub
                            End If

                            '跳过汇总表自身
                            If srcSheet.Name = destSheet.Name And srcBook.FullName = destBook.FullName Then
                                Continue For
                            End If

                            CallByName(destSheet.Cells(row, 2), CStr(GetResourceText(21678)), CallType.Let, srcSheet.Name)
                            For y = _sheetCount To lastCol
                                If addresses(y) <> "" Then
                                    If sheetFilters(y) = "" Then
                                        CallByName(destSheet.Cells(row, y), StringResources.StringResources.GetString(21678), CallType.Let, ReadCellValue(srcSheet.Range(addresses(y))))
                                    ElseIf srcSheet.Name = sheetFilters(y) Then
                                        CallByName(destSheet.Cells(row, y), StringResources.StringResources.GetString(21678), CallType.Let, ReadCellValue(srcSheet.Range(addresses(y))))
                                    End If
                                End If
                            Next
                        Next

                        If Not openFullNames.Contains(srcBook.FullName) Then
                            srcBook.Close(False)
                        End If
                    Next

                    markRange = Nothing
                    If deleteEmptyRows Then
                        '删除没有取到数据的行
                        For x = row To _pageIndex + 1 Step -1
                            If app.WorksheetFunction.CountA(destSheet.Range(destSheet.Cells(x, _sheetCount), destSheet.Cells(x, lastCol))) = 0 Then
                                If markRange IsNot Nothing Then
                                    markRange = app.Union(markRange, destSheet.Rows(x))
                                Else
                                    markRange = destSheet.Rows(x)
                                End If
                            End If
                        Next
                        If markRange IsNot Nothing Then
                            markRange.Delete()
                        End If
                    End If
                End If

                If mode = CStr(GetResourceText(658168)) Then
                    '按已有的工作簿、工作表关键字更新
                    lastRow = Validation.ExcelHelper.GetLastRow(destSheet, 0)
                    rows = New List(Of Integer)
                    lastFile = UBound(ExcelExport.AddinGlobals.SelectionCache, 1)
                    For fileIndex = 1 To lastFile
                        rows.Clear()
                        For row = _pageIndex + 1 To lastRow
                            bookKey = CStr(CallByName(destSheet.Cells(row, 1), StringResources.StringResources.GetString(21678), CallType.Get))
                            If Trim(bookKey) <> "" Then
                                If bookKey = CStr(GetResourceText(259466)) Then
                                    If ExcelExport.AddinGlobals.SelectionCache(fileIndex) = destBook.FullName Then
                                        rows.Add(row)
                                    End If
                                ElseIf bookKey.Contains(StringResources.StringResources.GetString(400)) Then
                                    If ExcelExport.AddinGlobals.SelectionCache(fileIndex) = bookKey Then
                                        rows.Add(row)
                                    End If
                                ElseIf Path.GetFileName(CStr(ExcelExport.AddinGlobals.SelectionCache(fileIndex))) = bookKey Then
                                    If _sheetCount > 3 Then
                                        folderText = CStr(CallByName(destSheet.Cells(row, 3), StringResources.StringResources.GetString(21678), CallType.Get))
                                        folderText = Trim(folderText)
                                        If folderText <> "" Then
                                            ' The separator is appended when missing, so a folder
                                            ' typed as "D:\a" or "D:\a\" both join with name
                                            ' "b.xlsx" to give "D:\a\b.xlsx".
                                            If Not folderText.EndsWith(CStr(GetResourceText(400))) Then
                                                folderText = folderText & StringResources.StringResources.GetString(400)
                                            End If
                                            If folderText & bookKey = ExcelExport.AddinGlobals.SelectionCache(fileIndex) Then
                                                rows.Add(row)
                                            End If
                                        Else
                                            rows.Add(row)
                                        End If
                                    Else
                                        rows.Add(row)
                                    End If
                                End If
                            End If
                        Next

                        ' A file that matches no row is not opened.
                        If GetIntListCount(rows) > 0 Then
                            bookName = Path.GetFileName(CStr(ExcelExport.AddinGlobals.SelectionCache(fileIndex)))
                            If openFullNames.Contains(CStr(ExcelExport.AddinGlobals.SelectionCache(fileIndex))) Then
                                srcBook = app.Workbooks(bookName)
                            ElseIf openNames.Contains(Path.GetFileName(CStr(ExcelExport.AddinGlobals.SelectionCache(fileIndex)))) Then
                                MsgBox(GetResourceText(28108) & IIf(ExcelExport.AddinGlobals.IsWpsHost, GetResourceText(28132), GetResourceText(28142)) & GetResourceText(28156) & StringResources.StringResources.GetString(28186) & GetResourceText(28186) & GetResourceText(28194) & Path.GetFileName(CStr(ExcelExport.AddinGlobals.SelectionCache(fileIndex))) & StringResources.StringResources.GetString(28218) & ExcelExport.AddinGlobals.SelectionCache(fileIndex) & StringResources.StringResources.GetString(28232), MsgBoxStyle.Critical, GetResourceText(380))
                                Continue For
                            Else
                                srcBook = app.Workbooks.Open(CStr(ExcelExport.AddinGlobals.SelectionCache(fileIndex)), False)
                            End If

                            progress.TopMost = True
                            progress.Show()
                            progress.TopMost = False
                            progress.TitleLabel.Text = srcBook.Name
                            Application.DoEvents()

                            If _cancelRequested Then
                                ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                                ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
                                ExcelExport.AddinGlobals.ExcelApp.AskToUpdateLinks = True
                                If Not openFullNames.Contains(srcBook.FullName) Then
                                    srcBook.Close(False)
                                End If
                                SetControlsEnabled(False)
                                progress.Close()
                                Exit Sub
                            End If

                            For Each row In rows
                                sheetTotal = srcBook.Sheets.Count
                                For x = 1 To sheetTotal
                                    ' A row takes values from the first sheet whose name equals
                                    ' column 2. A row that matches no sheet keeps the data cells
                                    ' cleared earlier.
                                    If CStr(CallByName(destSheet.Cells(row, 2), StringResources.StringResources.GetString(21678), CallType.Get)) = CallByName(srcBook.Sheets(x), StringResources.StringResources.GetString(8238), CallType.Get) Then
                                        srcSheet = srcBook.Sheets(x)
                                        progress.Show()
                                        progress.TitleLabel.Text = srcBook.Name
                                        GetProgressValue(progress).Text = srcSheet.Name
                                        Application.DoEvents()
                                        For y = _sheetCount To lastCol
                                            If addresses(y) <> "" Then
                                                If sheetFilters(y) = "" Then
                                                    CallByName(destSheet.Cells(row, y), CStr(GetResourceText(21678)), CallType.Let, ReadCellValue(srcSheet.Range(addresses(y))))
                                                ElseIf srcSheet.Name = sheetFilters(y) Then
                                                    CallByName(destSheet.Cells(row, y), StringResources.StringResources.GetString(21678), CallType.Let, ReadCellValue(srcSheet.Range(addresses(y))))
                                                End If
                                            End If
                                        Next
                                        Exit For
                                    End If
                                Next
                            Next

                            If Not openFullNames.Contains(srcBook.FullName) Then
                                srcBook.Close(False)
                            End If
                        End If
                    Next

                    If CBool(GetOptionCheck(Me)) Then
                        destSheet.Cells.Font.Size = 9
                        ' The number format is set only on an unprotected sheet, from the first
                        ' data cell to the last used cell.
                        If Not IsSheetProtected(destSheet) Then
                            destSheet.Range(destSheet.Cells(_pageIndex + 1, _sheetCount), destSheet.Cells.SpecialCells(Excel.XlCellType.xlCellTypeLastCell)).NumberFormatLocal = GetResourceText(658192)
                        End If
                    End If

                    destBook = Nothing
                    srcBook = Nothing
                    destSheet = Nothing
                    markRange = Nothing
                    keyRange = Nothing
                End If

                ExcelExport.AddinGlobals.ExcelApp.AskToUpdateLinks = True
                ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
                ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                SetControlsEnabled(False)
                ExcelExport.AddinGlobals.SelectionCache = Nothing
                progress.Close()

                ' The extra note is added only when the folder column exists.
                extraNote = CStr(IIf(_sheetCount > 3, StringResources.StringResources.GetString(658246), ""))
                If mode = StringResources.StringResources.GetString(658180) Then
                    MsgBox(StringResources.StringResources.GetString(658270), MsgBoxStyle.Information, StringResources.StringResources.GetString(380))
                End If
                If mode = StringResources.StringResources.GetString(658168) Then
                    MsgBox(StringResources.StringResources.GetString(658288) & extraNote & StringResources.StringResources.GetString(658346), MsgBoxStyle.Information, GetResourceText(380))
                End If
                app = Nothing

            Catch ex As Exception
                RefreshSheets()
                ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
                ExcelExport.AddinGlobals.ExcelApp.AskToUpdateLinks = True
                ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
                ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                If srcBook IsNot Nothing AndAlso openFullNames IsNot Nothing Then
                    Try
                        If Not openFullNames.Contains(srcBook.FullName) Then
                            srcBook.Close(False)
                        End If
                    Catch
                    End Try
                End If
                SetControlsEnabled(False)
                If progress IsNot Nothing Then
                    progress.Close()
                End If
            End Try
        End Sub

    End Class
End Namespace
