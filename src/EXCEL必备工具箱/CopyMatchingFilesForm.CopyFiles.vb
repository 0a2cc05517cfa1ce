Imports System.IO
Imports Microsoft.Office.Interop

Namespace EXCEL必备工具箱
    Partial Public Class CopyMatchingFilesForm
        Inherits Form

        ''' <summary>
        ''' Copies files of the chosen types from the source folder into the target folder. Files
        ''' are matched either by typed "|"-separated keywords or by the text of worksheet cells,
        ''' fuzzily or exactly and ignoring case. All input checks run before any file is touched.
        ''' </summary>
        Private Sub ImportFilesClick(sender As Object, e As EventArgs)
            Try
                Dim PATHs As String = DataTextBox.Text
                Dim isFuzzy As Boolean = SecondCheckBox.Checked
                Dim extList As String = TypeComboBox.Text
                Dim targetPath As String = ValueTextBox.Text
                Dim actWs As Excel.Worksheet = Nothing
                Dim makeSubFolder As Boolean = FolderCheckBox.Checked
                Dim subFolder As String = ""
                If SecondRadio.Checked Then
                    If ExcelExport.AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                        MsgBox(ResourceStrings.StringTable.GetString(16350), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        Exit Sub
                    End If
                End If
                ' ActiveSheet is only read after the check above confirms a workbook is open.
                If SecondRadio.Checked Then
                    actWs = ExcelExport.AddinGlobals.ExcelApp.ActiveSheet
                End If
                Dim rngsel As Excel.Range = Nothing
                If FirstRadio.Checked Then
                    If NameTextBox.Text = "" Then
                        MsgBox(LookupText(16388), MsgBoxStyle.Information, LookupText(380))
                        Exit Sub
                    End If
                End If
                If SecondRadio.Checked Then
                    If RadioButton1.Checked Then
                        rngsel = Validation.ExcelHelper.GetSelectedRange(True)
                        If rngsel Is Nothing Then
                            MsgBox(LookupText(16444), MsgBoxStyle.Information, LookupText(380))
                            Exit Sub
                        End If
                    Else
                        ' An empty sheet is rejected before the used range is taken. Both failures
                        ' show the same message.
                        If Validation.ExcelHelper.IsSheetEmpty(actWs, False) Then
                            MsgBox(ResourceStrings.StringTable.GetString(16488), MsgBoxStyle.Information, LookupText(380))
                            Exit Sub
                        End If
                        rngsel = Validation.ExcelHelper.GetUsedCellRange(actWs, True)
                        If rngsel Is Nothing Then
                            MsgBox(ResourceStrings.StringTable.GetString(16488), MsgBoxStyle.Information, LookupText(380))
                            Exit Sub
                        End If
                    End If
                End If
                If PATHs = "" Then
                    MsgBox(ResourceStrings.StringTable.GetString(16530), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If
                If Not Directory.Exists(PATHs) Then
                    MsgBox(ResourceStrings.StringTable.GetString(16558), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If
                If targetPath = "" Then
                    MsgBox(LookupText(16600), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If
                If Not Directory.Exists(targetPath) Then
                    MsgBox(LookupText(16632), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If
                ' Every later path is built by plain concatenation onto targetPath, so it must end
                ' with string 400.
                If Not targetPath.EndsWith(ResourceStrings.StringTable.GetString(400)) Then
                    targetPath = targetPath & ResourceStrings.StringTable.GetString(400)
                End If
                '获取文件类型
                Dim selType As String = GetComboBox(Me).Text
                Select Case selType
                    Case "", ResourceStrings.StringTable.GetString(15508)
                        extList = ResourceStrings.StringTable.GetString(5794)
                    Case ResourceStrings.StringTable.GetString(15520)
                        extList = LookupText(16678)
                    Case ResourceStrings.StringTable.GetString(15532)
                        extList = ResourceStrings.StringTable.GetString(16722)
                    Case ResourceStrings.StringTable.GetString(15550)
                        extList = LookupText(16752)
                    Case LookupText(15566)
                        extList = ResourceStrings.StringTable.GetString(16782)
                    ' Any other selection uses the typed text as the "|"-separated extension list.
                    Case Else
                        extList = TypeComboBox.Text
                End Select
                Dim dlist As New List(Of String)
                '获取文件夹下所有文件
                Dim fss() As String = Validation.ExcelHelper.GetFilesMatching(PATHs, IIf(Not GetZMLControl(Me).Checked, FileIO.SearchOption.SearchTopLevelOnly, FileIO.SearchOption.SearchAllSubDirectories), New String() {LookupText(16792)}).ToArray()
                ' A null result and an empty result both mean no files were found.
                If fss IsNot Nothing Then
                    If fss.Count = 0 Then
                        MsgBox(ResourceStrings.StringTable.GetString(16802), MsgBoxStyle.Information, LookupText(380))
                        Exit Sub
                    End If
                Else
                    MsgBox(ResourceStrings.StringTable.GetString(16802), MsgBoxStyle.Information, LookupText(380))
                    Exit Sub
                End If
                '开始筛选文件
                Dim matched As Boolean = False
                For Each fileItem As String In fss
                    ' Files whose name begins with string 16850 are never considered.
                    If Not Path.GetFileName(fileItem).StartsWith(ResourceStrings.StringTable.GetString(16850)) Then
                        For Each ext As String In extList.Split("|"c)
                            matched = False
                            ' This entry matches every file. It is also the list used when no type
                            ' or the first type is chosen.
                            If ext = ResourceStrings.StringTable.GetString(5794) Then
                                matched = True
                            ElseIf Path.GetExtension(fileItem).ToLower() = ResourceStrings.StringTable.GetString(16858) & ext.ToLower() Then
                                matched = True
                            End If
                            If matched Then
                                dlist.Add(fileItem)
                            End If
                        Next
                    End If
                Next
                If dlist.Count = 0 Then
                    MsgBox(ResourceStrings.StringTable.GetString(16864), MsgBoxStyle.Information, LookupText(380))
                    Exit Sub
                End If
                '按输入的关键字整理
                If FirstRadio.Checked Then
                    SetControlsEnabled(True)
                    ProgressBar1.Value = 0
                    ProgressBar1.Maximum = dlist.Count
                    Dim keywords As String = NameTextBox.Text
                    Dim found As Boolean = False
                    Dim newFile As String = ""
                    Dim copyCount As Integer = 0
                    For Each fileName As String In dlist
                        ProgressBar1.Value += 1
                        ' DoEvents lets the form process input while copying, which is how
                        ' _isBusy2 can become set. On cancel the Excel flags are restored and the
                        ' summary message is skipped.
                        Application.DoEvents()
                        If _isBusy2 Then
                            ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                            ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
                            ExcelExport.AddinGlobals.ExcelApp.AskToUpdateLinks = True
                            Exit Sub
                        End If
                        ' Empty pieces, as from a doubled or trailing separator, are skipped.
                        For Each keyword As String In keywords.Split("|"c)
                            If keyword <> "" Then
                                found = False
                                If isFuzzy Then
                                    If Path.GetFileNameWithoutExtension(fileName).ToUpper().Contains(keyword.ToUpper()) Then
                                        found = True
                                    End If
                                Else
                                    If Path.GetFileNameWithoutExtension(fileName).ToUpper() = keyword.ToUpper() Then
                                        found = True
                                    End If
                                End If
                                If Not found Then
                                    ' Only a keyword containing string 16858 is also compared
                                    ' against the full file name with extension. Otherwise just
                                    ' the base name is compared.
                                    If keyword.Contains(ResourceStrings.StringTable.GetString(16858)) Then
                                        If isFuzzy Then
                                            If Path.GetFileName(fileName).ToUpper().Contains(keyword.ToUpper()) Then
                                                found = True
                                            End If
                                        Else
                                            If Path.GetFileName(fileName).ToUpper() = keyword.ToUpper() Then
                                                found = True
                                            End If
                                        End If
                                    End If
                                End If
                                If found Then
                                    subFolder = ""
                                    If makeSubFolder Then
                                        ' The subfolder is named after the matching keyword, made
                                        ' to end with string 400, and created on first use.
                                        If keyword.EndsWith(LookupText(400)) Then
                                            subFolder = keyword
                                        Else
                                            subFolder = keyword & ResourceStrings.StringTable.GetString(400)
                                        End If
                                        If Not Directory.Exists(targetPath & subFolder) Then
                                            Directory.CreateDirectory(targetPath & subFolder)
                                        End If
                                    End If
                                    newFile = targetPath & subFolder & Path.GetFileNameWithoutExtension(fileName) & Path.GetExtension(fileName)
                                    ' Each pass appends string 16922 to the current candidate's
                                    ' base name, so repeated collisions keep extending the name
                                    ' until a free one is found. File.Copy does not overwrite and
                                    ' throws if the target appears in between.
                                    While File.Exists(newFile)
                                        newFile = targetPath & subFolder & Path.GetFileNameWithoutExtension(newFile) & ResourceStrings.StringTable.GetString(16922) & Path.GetExtension(newFile)
                                    End While
                                    File.Copy(fileName, newFile, False)
                                    ' This counts copies, not distinct files, so it can exceed the
                                    ' number of matched files.
                                    copyCount += 1
                                End If
                            End If
                        Next
                    Next
                    SetControlsEnabled(False)
                    If copyCount = 0 Then
                        MsgBox(LookupText(16932), MsgBoxStyle.Information, LookupText(380))
                    Else
                        MsgBox(LookupText(16952) & copyCount, MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    End If
                End If
                '按单元格中的关键字整理
                If SecondRadio.Checked Then
                    ' Screen updating and link prompts stay off for the whole cell scan and are
                    ' switched back on after it, on cancel, or in the catch block.
                    ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = False
                    ExcelExport.AddinGlobals.ExcelApp.AskToUpdateLinks = False
                    SetControlsEnabled(True)
                    ProgressBar1.Value = 0
                    ' ProgressBar.Value must never exceed Maximum. This relies on CountCells
                    ' returning at least the number of cells the area loops visit.
                    ProgressBar1.Maximum = CInt(Validation.ExcelHelper.CountCells(rngsel))
                    Dim doneCount As Integer = 0
                    Dim cellObj As Object = Nothing
                    Dim cellText As String = ""
                    Dim hit As Boolean = False
                    Dim destFile As String = ""
                    Dim firstRow As Integer = 0
                    Dim firstCol As Integer = 0
                    Dim doneList As New List(Of String)
                    Dim markCell As Boolean = ThirdCheckBox.Checked
                    Dim trimText As Boolean = OptionCheckBox.Checked
                    Dim values(,) As Object
                    For Each area As Excel.Range In rngsel.Areas
                        ' A multi-cell area's Value is a 1-based two-dimensional array, but a
                        ' single cell's Value is a bare scalar. The scalar is placed at (1,1) of
                        ' an array whose upper bounds are the area size, so the loops below handle
                        ' both shapes.
                        values = New Object(area.Rows.Count, area.Columns.Count) {}
                        If area.Rows.Count = 1 AndAlso area.Columns.Count = 1 Then
                            values(1, 1) = area.Value
                        Else
                            values = area.Value
                        End If
                        If markCell Then
                            firstRow = CInt(CallByName(area.Cells(1), LookupText(17012), CallType.Get))
                            firstCol = CInt(CallByName(area.Cells(1), ResourceStrings.StringTable.GetString(17022), CallType.Get))
                        End If
                        For row As Integer = 1 To UBound(values, 1)
                            For col As Integer = 1 To UBound(values, 2)
                                ProgressBar1.Value += 1
                                Application.DoEvents()
                                If _isBusy2 Then
                                    ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                                    ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
                                    ExcelExport.AddinGlobals.ExcelApp.AskToUpdateLinks = True
                                    Exit Sub
                                End If
                                cellObj = values(row, col)
                                If cellObj IsNot Nothing Then
                                    cellText = CStr(Validation.ExcelHelper.ReadCellValue(cellObj, False, False))
                                    If trimText Then
                                        cellText = cellText.Trim()
                                    End If
                                    If cellText <> "" Then
                                        For Each srcFile As String In dlist
                                            ' In cell mode each source file is copied at most
                                            ' once, so the first matching cell in scan order wins
                                            ' and only that cell is marked. Keyword mode keeps no
                                            ' such list, so a file matching several keywords is
                                            ' copied once per keyword.
                                            If Not doneList.Contains(srcFile) Then
                                                hit = False
                                                Dim baseName As String = Path.GetFileNameWithoutExtension(srcFile).ToUpper()
                                                If isFuzzy Then
                                                    If baseName.Contains(cellText.ToUpper()) Then
                                                        hit = True
                                                    End If
                                                Else
                                                    ' With trimming on, exact mode trims both the cell
                                                    ' text and the base name. Fuzzy mode trims only the
                                                    ' cell text.
                                                    If trimText Then
                                                        baseName = baseName.Trim()
                                                    End If
                                                    If baseName = cellText.ToUpper() Then
                                                        hit = True
                                                    End If
                                                End If
                                                If Not hit Then
                                                    If cellText.Contains(LookupText(16858)) Then
                                                        If isFuzzy Then
                                                            If Path.GetFileName(srcFile).ToUpper().Contains(cellText.ToUpper()) Then
                                                                hit = True
                                                            End If
                                                        Else
                                                            If Path.GetFileName(srcFile).ToUpper() = cellText.ToUpper() Then
                                                                hit = True
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                                If hit Then
                                                    subFolder = ""
                                                    If makeSubFolder Then
                                                        If cellText.EndsWith(LookupText(400)) Then
                                                            subFolder = cellText
                                                        Else
                                                            subFolder = cellText & ResourceStrings.StringTable.GetString(400)
                                                        End If
                                                        If Not Directory.Exists(targetPath & subFolder) Then
                                                            Directory.CreateDirectory(targetPath & subFolder)
                                                        End If
                                                    End If
                                                    destFile = targetPath & subFolder & Path.GetFileNameWithoutExtension(srcFile) & Path.GetExtension(srcFile)
                                                    While File.Exists(destFile)
                                                        destFile = targetPath & subFolder & Path.GetFileNameWithoutExtension(destFile) & ResourceStrings.StringTable.GetString(16922) & Path.GetExtension(destFile)
                                                    End While
                                                    File.Copy(srcFile, destFile, False)
                                                    doneList.Add(srcFile)
                                                    If markCell Then
                                                        ' Maps array indices back to sheet cells. With an
                                                        ' area whose first cell is at row 5, column 3, value
                                                        ' (2,1) marks sheet cell (6,3). firstRow and
                                                        ' firstCol are only set when markCell is on, which
                                                        ' is the only time they are read.
                                                        CallByName(CallByName(actWs.Cells(firstRow + row - 1, firstCol + col - 1), LookupText(17038), CallType.Get), LookupText(17058), CallType.Let, 6)
                                                    End If
                                                    doneCount += 1
                                                End If
                                            End If
                                        Next
                                    End If
                                End If
                            Next
                        Next
                    Next
                    ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                    ExcelExport.AddinGlobals.ExcelApp.AskToUpdateLinks = True
                    SetControlsEnabled(False)
                    ' Names the scanned range in the summary, either the selection or the used
                    ' range.
                    Dim rangeText As String = CStr(IIf(RadioButton1.Checked, ResourceStrings.StringTable.GetString(14916), LookupText(16058)))
                    If doneCount = 0 Then
                        MsgBox(ResourceStrings.StringTable.GetString(17082) & rangeText & LookupText(17090), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Else
                        MsgBox(ResourceStrings.StringTable.GetString(17082) & rangeText & LookupText(17118) & doneCount, MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    End If
                End If
            Catch ex As Exception
                ' Any exception, including a failed copy or directory creation, ends the run here.
                ' The Excel application state and the controls are restored and the error is shown.
                ExcelExport.AddinGlobals.RestoreExcelState()
                SetControlsEnabled(False)
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, LookupText(380))
            End Try
        End Sub
    End Class
End Namespace
