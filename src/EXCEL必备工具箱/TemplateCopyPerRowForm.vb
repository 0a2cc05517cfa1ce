Imports System.IO
Imports Microsoft.VisualBasic.CompilerServices
Imports Excel = Microsoft.Office.Interop.Excel
Imports ExcelExport
Imports Validation
Imports ResourceStrings

Namespace EXCEL必备工具箱
    Partial Public Class TemplateCopyPerRowForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Builds one copy of the template per list row from startRow to endRow. Mode 1 copies the
        ''' template's first sheet into a new workbook (one sheet per row, or one saved file per
        ''' row). Mode 2 saves a full copy of the template file per row. Any exception ends the run
        ''' through RestoreApplication and is reported in a message.
        ''' </summary>
        Public Sub Command1_Click(ByVal Sender As System.Object, ByVal eventArgs As System.EventArgs)
            Dim activeBook As Excel.Workbook
            Dim listSheet As Excel.Worksheet
            Dim sourceBook As Excel.Workbook
            Dim sourceSheet As Excel.Worksheet
            Dim targetBook As Excel.Workbook
            Dim targetSheet As Excel.Worksheet
            Dim fileName As String
            Dim progress As 进度
            Dim filePath As String
            Dim app As Excel.Application
            Dim mergeMode, splitMode, sheetCount, startRow, endRow As Integer
            Dim nameText, folder, bookName As String
            Dim cellA1 As Object
            Dim args As Object()
            Dim copyBack As Boolean()
            Dim result As Object
            Dim pos, checkRow, compareRow, renameIndex, sheetNo, row, sheetIndex, col, rowIndex, colIndex As Integer
            Dim nameColumn, newName As String
            Dim templateWasOpen As Boolean
            Try
                If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then Exit Sub
                activeBook = AddinGlobals.ExcelApp.ActiveWorkbook
                listSheet = AddinGlobals.ExcelApp.ActiveSheet
                sourceBook = Nothing
                sourceSheet = Nothing
                targetBook = Nothing
                targetSheet = Nothing
                newName = ""
                fileName = ""
                progress = New 进度()

                If RadioButton1.Checked Then
                    If CallByName(listSheet.OLEObjects(), StringTable.GetString(8212), CallType.Get) = 0 Then
                        MsgBox(GetResourceString(145678), MsgBoxStyle.Information, StringTable.GetString(380))
                        Exit Sub
                    End If
                    CallByName(listSheet.OLEObjects(1), StringTable.GetString(114380), CallType.Method)
                    sourceBook = CallByName(listSheet.OLEObjects(1), StringTable.GetString(145846), CallType.Get)
                    ' Reading the embedded object can change the active workbook. Reactivating
                    ' restores the list workbook for the unqualified cell reads that follow.
                    activeBook.Activate()
                End If

                If GetRadioButton2(Me).Checked Then
                    filePath = TextWB.Text
                    If filePath = "" Then
                        MsgBox(GetResourceString(145862), MsgBoxStyle.Information, StringTable.GetString(380))
                        Exit Sub
                    End If
                    If Not File.Exists(filePath) Then
                        MsgBox(StringTable.GetString(145888), MsgBoxStyle.Information, StringTable.GetString(380))
                        Exit Sub
                    End If
                    SetStatusText(GetResourceString(514148), filePath)
                    templateWasOpen = ExcelHelper.GetOpenWorkbookNames(True).Contains(filePath)
                    sourceBook = AddinGlobals.ExcelApp.Workbooks.Open(filePath)
                    ' Workbooks.Open makes the opened file active, so the list workbook is
                    ' activated again.
                    activeBook.Activate()
                End If

                app = AddinGlobals.ExcelApp
                mergeMode = 0
                splitMode = 0
                sheetCount = 0
                startRow = CInt(NumericUpDown1.Value)
                endRow = CInt(GetNumericUpDown2(Me).Value)
                nameColumn = ""
                nameText = ""
                If Option1.Checked Then
                    mergeMode = 1
                End If
                If Option2.Checked Then
                    mergeMode = 2
                End If
                If Option3.Checked Then
                    splitMode = 1
                End If
                If GetOption4(Me).Checked Then
                    splitMode = 2
                End If

                ' Later unqualified app.Cells and app.Range calls read the active sheet. Both
                ' source branches reactivate activeBook so that these reads hit the list sheet,
                ' the same one listSheet.Range reads in the row loop.
                cellA1 = app.Cells(1, 1)
                ' The A1 value is passed by reference to a late-bound Strings member. copyBack(0)
                ' reports whether the argument came back, and only then is it written back to A1.
                args = New Object() {CallByName(cellA1, CStr(GetResourceString(21678)), CallType.Get)}
                copyBack = New Boolean() {True}
                result = NewLateBinding.LateGet(Nothing, GetType(Strings), StringTable.GetString(145386), args, Nothing, Nothing, copyBack)
                If copyBack(0) Then
                    CallByName(cellA1, StringTable.GetString(21678), CallType.Let, args(0))
                End If
                ' Only when the result matches this resource string are rows named from
                ' nameColumn. Otherwise every copy is numbered.
                If result = GetResourceString(145400) Then
                    nameColumn = CStr(GetResourceString(22204))
                End If

                ' Row 1 is rejected, so the A1 cell read above is never one of the copied rows.
                If startRow < 2 Then
                    MsgBox(GetResourceString(145416), MsgBoxStyle.Critical, StringTable.GetString(380))
                    Exit Sub
                End If
                ' Together with the check above, this guarantees the row loop runs at least once.
                If endRow < startRow Then
                    MsgBox(StringTable.GetString(145448), MsgBoxStyle.Critical, GetResourceString(380))
                    Exit Sub
                End If
                ' An unsaved workbook has an empty Path. Output files are written next to it, so a
                ' saved location is required.
                If activeBook.Path = "" Then
                    MsgBox(StringTable.GetString(362560), MsgBoxStyle.Information, StringTable.GetString(380))
                    Exit Sub
                End If

                folder = activeBook.Path
                ' A trailing separator is added so that folder & fileName forms a valid path.
                If Strings.Right(folder, 1) <> CStr(GetResourceString(400)) Then
                    folder = folder & CStr(GetResourceString(400))
                End If
                bookName = activeBook.Name
                ' The scan runs backward, so only the text after the last occurrence of the
                ' character is cut. If the character never occurs, the name is kept whole.
                For pos = Len(bookName) To 1 Step -1
                    If Mid(bookName, pos, 1) = CStr(GetResourceString(16858)) Then
                        bookName = Strings.Left(bookName, pos - 1)
                        Exit For
                    End If
                Next

                If nameColumn <> "" Then
                    ' These values become sheet names as they stand, so they are checked untrimmed
                    ' and against Excel's 31-character sheet-name limit. The other branch trims
                    ' them and checks a different character set, with no length limit.
                    If mergeMode = 1 And splitMode = 1 Then
                        For checkRow = startRow To endRow
                            nameText = CStr(app.Range(nameColumn & checkRow).Value)
                            If Len(nameText) > 31 Then
                                MsgBox(StringTable.GetString(13256) & checkRow & CStr(GetResourceString(514172)) & nameText, MsgBoxStyle.Critical, StringTable.GetString(380))
                                Exit Sub
                            End If
                            If nameText = "" Then
                                MsgBox(CStr(GetResourceString(13256)) & checkRow & CStr(GetResourceString(514234)), MsgBoxStyle.Critical, GetResourceString(380))
                                Exit Sub
                            End If
                            If InStr(nameText, CStr(GetResourceString(8970))) > 0 Or InStr(nameText, StringTable.GetString(56172)) > 0 Or InStr(nameText, CStr(GetResourceString(94946))) > 0 Or InStr(nameText, StringTable.GetString(400)) > 0 Or InStr(nameText, CStr(GetResourceString(12594))) > 0 Or InStr(nameText, CStr(GetResourceString(26826))) > 0 Or InStr(nameText, CStr(GetResourceString(5794))) > 0 Or InStr(nameText, StringTable.GetString(43570)) > 0 Or InStr(nameText, StringTable.GetString(21486)) > 0 Then
                                MsgBox(StringTable.GetString(13256) & checkRow & StringTable.GetString(514260) & nameText, MsgBoxStyle.Critical, StringTable.GetString(380))
                                Exit Sub
                            End If
                            ' Every row is compared with every other row, so the cell reads grow
                            ' with the square of the count. For 500 rows that is 500 × 499 =
                            ' 249,500 reads. A duplicate pair is reported at whichever of its rows
                            ' is checked first.
                            For compareRow = startRow To endRow
                                If compareRow <> checkRow Then
                                    If CStr(app.Range(nameColumn & compareRow).Value) = nameText Then
                                        MsgBox(StringTable.GetString(514326) & checkRow & CStr(GetResourceString(145620)) & nameText & CStr(GetResourceString(514358)) & compareRow & CStr(GetResourceString(145620)) & CStr(app.Range(nameColumn & compareRow).Value), MsgBoxStyle.Critical, GetResourceString(380))
                                        Exit Sub
                                    End If
                                End If
                            Next
                        Next
                    Else
                        For checkRow = startRow To endRow
                            nameText = Trim(CStr(app.Range(nameColumn & checkRow).Value))
                            If nameText = "" Then
                                MsgBox(CStr(GetResourceString(13256)) & checkRow & StringTable.GetString(514234), MsgBoxStyle.Critical, GetResourceString(380))
                                Exit Sub
                            End If
                            If InStr(nameText, StringTable.GetString(8970)) > 0 Or InStr(nameText, StringTable.GetString(8970)) > 0 Or InStr(nameText, StringTable.GetString(26826)) > 0 Or InStr(nameText, CStr(GetResourceString(400))) > 0 Or InStr(nameText, StringTable.GetString(12594)) > 0 Or InStr(nameText, CStr(GetResourceString(26826))) > 0 Or InStr(nameText, StringTable.GetString(5794)) > 0 Or InStr(nameText, CStr(GetResourceString(26832))) > 0 Or InStr(nameText, StringTable.GetString(26838)) > 0 Or InStr(nameText, CStr(GetResourceString(26844))) > 0 Or InStr(nameText, CStr(GetResourceString(25808))) > 0 Then
                                MsgBox(StringTable.GetString(13256) & checkRow & StringTable.GetString(514372) & nameText, MsgBoxStyle.Critical, GetResourceString(380))
                                Exit Sub
                            End If
                            For compareRow = startRow To endRow
                                If compareRow <> checkRow Then
                                    If Trim(CStr(app.Range(nameColumn & compareRow).Value)) = nameText Then
                                        MsgBox(CStr(GetResourceString(514326)) & checkRow & StringTable.GetString(145620) & nameText & CStr(GetResourceString(514358)) & compareRow & StringTable.GetString(145620) & Trim(CStr(app.Range(nameColumn & compareRow).Value)), MsgBoxStyle.Critical, StringTable.GetString(380))
                                        Exit Sub
                                    End If
                                End If
                            Next
                        Next
                    End If
                End If

                Me.Hide()
                ' This lets the hidden form repaint away before screen updating is switched off.
                Application.DoEvents()
                Application.DoEvents()
                If AddinGlobals.IsWpsHost Then
                    app.ScreenUpdating = True
                Else
                    app.ScreenUpdating = False
                End If

                If mergeMode = 1 Then
                    targetBook = app.Workbooks.Add()
                    sheetCount = targetBook.Sheets.Count
                    ' The new book's default sheets get indexed names. sheetCount is later passed
                    ' to 删空表 and is reused when each new book is created after a per-file save.
                    For renameIndex = 1 To sheetCount
                        CallByName(targetBook.Sheets(renameIndex), CStr(GetResourceString(8238)), CallType.Let, StringTable.GetString(514448) & renameIndex.ToString())
                    Next
                End If

                For row = startRow To endRow
                    progress.Show()
                    GetProgressValue(progress).Text = StringTable.GetString(514456) & row & StringTable.GetString(514470)
                    Application.DoEvents()
                    If nameColumn = "" Then
                        ' The number counts from 1 at startRow. For example, with startRow 5, row
                        ' 7 gives 3.
                        newName = bookName & StringTable.GetString(26536) & (row - startRow + 1)
                    Else
                        newName = CStr(listSheet.Range(nameColumn & row).Value)
                    End If
                    newName = ExcelHelper.CleanName(newName, "")

                    If mergeMode = 1 Then
                        If targetBook Is Nothing Then
                            targetBook = app.Workbooks.Add()
                            For sheetNo = 1 To sheetCount
                                CallByName(targetBook.Sheets(sheetNo), StringTable.GetString(8238), CallType.Let, CStr(GetResourceString(514448)) & sheetNo.ToString())
                            Next
                        End If
                        sourceSheet = sourceBook.Sheets(1)
                        ' The copy is placed after the last sheet, so the last sheet is always the
                        ' new copy.
                        sourceSheet.Copy(, targetBook.Sheets(targetBook.Sheets.Count))
                        targetSheet = targetBook.Sheets(GetSheetCount(targetBook.Sheets))
                        ' Errors in the paste step are swallowed, so a failure here leaves the
                        ' plain copy in place.
                        Try
                            If Not AddinGlobals.IsWpsHost Then
                                sourceSheet.Cells.Copy()
                                targetSheet.Cells.PasteSpecial(Excel.XlPasteType.xlPasteAllUsingSourceTheme, Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                                CallByName(targetSheet.Cells(1), StringTable.GetString(13336), CallType.Method)
                            End If
                        Catch ex As Exception
                        End Try
                        ' Each column and row of the target takes the same property from the
                        ' source, up to the source's last used column and row. Errors stop the
                        ' copying part-way without being reported.
                        Try
                            If Not AddinGlobals.IsWpsHost Then
                                For col = 1 To ExcelHelper.GetLastColumn(sourceSheet)
                                    CallByName(targetSheet.Columns(col), StringTable.GetString(12460), CallType.Let, CallByName(sourceSheet.Columns(col), CStr(GetResourceString(12460)), CallType.Get))
                                Next
                                For rowIndex = 1 To ExcelHelper.GetLastRow(sourceSheet, 0)
                                    CallByName(targetSheet.Rows(rowIndex), StringTable.GetString(12460), CallType.Let, CallByName(sourceSheet.Rows(rowIndex), CStr(GetResourceString(12460)), CallType.Get))
                                Next
                            End If
                        Catch ex As Exception
                        End Try
                        If Me.Tag = GetResourceString(476378) Then
                            With targetSheet
                                ' This covers 26 columns, B to AA. Each value is scaled by 1.12,
                                ' for example 10 becomes 11.2.
                                For colIndex = 2 To 27
                                    CallByName(.Columns(colIndex), StringTable.GetString(12460), CallType.Let, CallByName(.Columns(colIndex), CStr(GetResourceString(12460)), CallType.Get) * 1.12)
                                Next
                            End With
                        End If
                        GetDate(targetSheet, listSheet, row)

                        If splitMode = 1 Then
                            ' Exit For leaves the row loop, so the remaining rows produce no
                            ' sheets.
                            If CDbl(app.Version) < 12 Then
                                If targetBook.Sheets.Count = 255 Then
                                    MsgBox(StringTable.GetString(514488), MsgBoxStyle.OkOnly)
                                    Exit For
                                End If
                            End If
                            If nameColumn <> "" Then
                                ' This assigns the raw cell value, which is the exact string
                                ' validated above.
                                targetSheet.Name = CStr(listSheet.Range(nameColumn & row).Value)
                            End If
                            ' 删空表 runs once, after the last row has been copied.
                            If row = endRow Then
                                删空表(targetBook, sheetCount)
                            End If
                        End If

                        ' Each row is saved as its own file and closed. Setting targetBook to
                        ' Nothing makes the next row create a fresh book.
                        If splitMode = 2 Then
                            fileName = newName
                            If newName.Contains(StringTable.GetString(16858)) Then
                                If Not LCase(newName).EndsWith(StringTable.GetString(54920)) Then
                                    fileName = newName & CStr(GetResourceString(24422))
                                End If
                            End If
                            删空表(targetBook, sheetCount)
                            targetBook.SaveAs(folder & fileName, , , , , , Excel.XlSaveAsAccessMode.xlNoChange)
                            targetBook.Close(False)
                            targetBook = Nothing
                        End If
                    End If

                    If mergeMode = 2 Then
                        fileName = newName
                        ' The extension is chosen from the template's FileFormat. Formats other
                        ' than these two get no suffix.
                        If AddinGlobals.GetExtension(LCase(fileName), True) <> CStr(GetResourceString(41816)) AndAlso AddinGlobals.GetExtension(LCase(fileName), True) <> CStr(GetResourceString(54920)) Then
                            If sourceBook.FileFormat = Excel.XlFileFormat.xlExcel8 Then
                                fileName = fileName & StringTable.GetString(24896)
                            End If
                            If sourceBook.FileFormat = Excel.XlFileFormat.xlOpenXMLWorkbook Then
                                fileName = fileName & StringTable.GetString(24422)
                            End If
                        End If
                        ' The prefix is added again until the name is not taken by an existing
                        ' file.
                        Do While File.Exists(folder & fileName)
                            fileName = StringTable.GetString(514610) & fileName
                        Loop
                        ' SaveCopyAs writes the file while the template stays open under its own
                        ' name, so it can be copied again for the next row.
                        sourceBook.SaveCopyAs(folder & fileName)
                        targetBook = AddinGlobals.ExcelApp.Workbooks.Open(folder & fileName, False)
                        For sheetIndex = 1 To GetSheetCount(targetBook.Sheets)
                            targetSheet = targetBook.Sheets(sheetIndex)
                            GetDate(targetSheet, listSheet, row)
                        Next
                        targetBook.Close(True)
                    End If
                Next

                ' The template is closed without saving, including a book obtained from the
                ' embedded object.
                If Not templateWasOpen Then sourceBook.Close(False)
                sourceBook = Nothing
                app.ActiveWindow.WindowState = Excel.XlWindowState.xlMaximized
                app.ScreenUpdating = True
                progress.Close()
                MsgBox(GetResourceString(514620) & IIf(mergeMode = 1 And splitMode = 1, "", StringTable.GetString(514646)), MsgBoxStyle.Information, GetResourceString(380))
                app = Nothing
            Catch ex As Exception
                AddinGlobals.RestoreExcelState()
                If progress IsNot Nothing Then progress.Close()
                Try
                    If targetBook IsNot Nothing Then targetBook.Close(False)
                Catch
                End Try
                Try
                    If sourceBook IsNot Nothing AndAlso Not templateWasOpen Then sourceBook.Close(False)
                Catch
                End Try
                sourceBook = Nothing
                MsgBox(ex.Message, MsgBoxStyle.Critical, StringTable.GetString(380))
            Finally
                Try
                    If GetRadioButton2(Me).Checked AndAlso sourceBook IsNot Nothing AndAlso Not templateWasOpen Then sourceBook.Close(False)
                Catch
                End Try
            End Try
        End Sub
    End Class
End Namespace
