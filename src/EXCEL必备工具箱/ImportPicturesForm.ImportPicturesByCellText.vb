Imports System.IO
Imports Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Public Class ImportPicturesForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 按单元格内容查找图片文件，并插入到对应单元格
    ''' </summary>
    ''' <param name="sht">目标工作表</param>
    ''' <param name="filepath">图片所在文件夹</param>
    ''' <param name="YJTP">匹配到图片后的移动方向</param>
    Private Sub ImportPictures(ByRef sht As Worksheet, filepath As String, YJTP As Integer)
        Try
            Dim ffrg As Range = Nothing
            If FW1.Checked Then
                '选定区域
                If TypeName(ExcelExport.AddinGlobals.ExcelApp.Selection) <> CStr(GetResourceText(8906)) Then
                    MsgBox(ResourceStrings.StringTable.GetString(599284), MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(380))
                    Command1.Enabled = True
                    ' Abort paths set _isDirty and re-enable Command1 so the form can be run
                    ' again; a run that reaches processing clears _isDirty.
                    _isDirty = True
                    Exit Sub
                End If
                ' The selection is trimmed first; if that gives nothing, GetSelectedRange is tried
                ' before giving up.
                ffrg = Validation.ExcelHelper.TrimRange(CType(ExcelExport.AddinGlobals.ExcelApp.Selection, Range), 3)
                If ffrg Is Nothing Then
                    ffrg = Validation.ExcelHelper.GetSelectedRange(True)
                End If
                If ffrg Is Nothing Then
                    MsgBox(ResourceStrings.StringTable.GetString(599312), MsgBoxStyle.Critical, GetResourceText(380))
                    Command1.Enabled = True
                    _isDirty = True
                    Exit Sub
                End If
            Else
                '已使用区域
                ffrg = Validation.ExcelHelper.TrimRange(sht.UsedRange, 3)
                If ffrg Is Nothing Then
                    If Not Validation.ExcelHelper.IsSheetEmpty(sht, False) Then
                        ffrg = Validation.ExcelHelper.GetUsedCellRange(sht, True)
                    End If
                End If
                If ffrg Is Nothing Then
                    ' Without FW2, an empty sheet ends the run with no message.
                    If FW2.Checked Then
                        MsgBox(GetResourceText(416354), MsgBoxStyle.Critical, GetResourceText(380))
                    End If
                    Command1.Enabled = True
                    Exit Sub
                End If
            End If

            _isDirty = False
            Label5.Enabled = False
            Dim isMatch As Boolean = False
            Dim ListPic As List(Of String) = New List(Of String) '图片路径列表
            Dim ListName As List(Of String) = New List(Of String) '已出现的图片名列表
            Dim cellTotal As Integer = ffrg.Cells.Count
            ' This is the sheet's total column count, the bound for rightward placement in fuzzy
            ' mode.
            Dim colCount As Integer = sht.Columns.Count
            Dim hasBadChar As Boolean = False
            Dim ch As String = ""
            Dim forendelm As Integer = 0
            Dim mergeAddress As String = ""
            Dim ListAddress As List(Of String) = New List(Of String) '已处理的合并区域地址
            Dim PicInsRg As Range = Nothing
            Dim lastCol As Integer = 0
            Dim offsetRg As Range = Nothing
            Dim cellCount As Integer = CInt(Validation.ExcelHelper.CountCells(ffrg))
            ' Above a million cells the user is asked to confirm, and answering Yes cancels the
            ' run.
            If cellCount > 1000000 Then
                If MsgBox(String.Format(CStr(ResourceStrings.StringTable.GetString(599338) & CallByName(sht.Parent, ResourceStrings.StringTable.GetString(8238), CallType.Get) & ResourceStrings.StringTable.GetString(28186) & GetResourceText(28186) & ResourceStrings.StringTable.GetString(599370) & sht.Name & ResourceStrings.StringTable.GetString(28186) & ResourceStrings.StringTable.GetString(28186) & GetResourceText(599404)), cellCount), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, ResourceStrings.StringTable.GetString(380)) = MsgBoxResult.Yes Then
                    Command1.Enabled = True
                    _isDirty = True
                    Exit Sub
                End If
            End If

            SetControlsEnabled(True)
            ProgressBar1.Value = 0
            ' The maximum is cellCount, while the loop steps the bar once per cell, including
            ' merged cells that are skipped.
            ProgressBar1.Maximum = cellCount

            Dim cellText As String
            Dim cellTextLower As String
            Dim picPath As String
            Dim picName As String
            Dim textLen As Integer
            Dim charPos As Integer
            Dim colOffset As Integer
            Dim idx As Integer
            For Each cell As Range In ffrg
                ProgressBar1.Value += 1
                _isInitializing = True
                If CBool(cell.MergeCells) Then
                    PicInsRg = cell.MergeArea
                    mergeAddress = PicInsRg.Address(, , XlReferenceStyle.xlA1)
                    '同一合并区域只处理一次
                    If ListAddress.Contains(mergeAddress) Then
                        Continue For
                    End If
                    ListAddress.Add(mergeAddress)
                Else
                    PicInsRg = cell
                End If

                ' The text is always read from the first cell, which for a merged area is the only
                ' cell that holds a value.
                cellText = CStr(CallByName(PicInsRg.Cells(1), ResourceStrings.StringTable.GetString(21678), CallType.Get))
                ' Empty cells start no file search.
                If cellText <> "" Then
                    '检查单元格内容中是否有不能作为文件名的字符
                    hasBadChar = False
                    textLen = Len(cellText)
                    For charPos = 1 To textLen
                        ch = Mid(cellText, charPos, 1)
                        ' Any character from the resource list, or any control character from 0 to
                        ' 31, makes the whole cell skipped; the text is not cleaned.
                        If InStr(ResourceStrings.StringTable.GetString(599510), ch, CompareMethod.Binary) > 0 Then
                            hasBadChar = True
                            Exit For
                        End If
                        If Asc(ch) >= 0 AndAlso Asc(ch) <= 31 Then
                            hasBadChar = True
                            Exit For
                        End If
                    Next

                    If Not hasBadChar Then
                        If GetMhppCheck(Me).Checked Then
                            '模糊匹配
                            colOffset = 0
                            colOffset = 0
                            ListPic = Validation.ExcelHelper.GetFilesMatching(filepath, CType(IIf(DRTP_cZML.Checked, FileIO.SearchOption.SearchAllSubDirectories, FileIO.SearchOption.SearchTopLevelOnly), FileIO.SearchOption), New String() {ResourceStrings.StringTable.GetString(5794) & cellText & ResourceStrings.StringTable.GetString(5794)}).ToList()
                            If DRTP_cZML.Checked Then
                                If GetChkCm(Me).Checked Then
                                    '去掉重名的图片
                                    ListName.Clear()
                                    ' Walks backwards so RemoveAt does not shift entries not yet
                                    ' visited; the copy kept is the one nearest the end of the
                                    ' list. ListName is cleared per cell, so names are compared
                                    ' only within one cell's results.
                                    For colOffset = ListPic.Count - 1 To 0 Step -1
                                        If ListName.Contains(Path.GetFileName(ListPic(colOffset))) Then
                                            ListPic.RemoveAt(colOffset)
                                        Else
                                            ListName.Add(Path.GetFileName(ListPic(colOffset)))
                                        End If
                                    Next
                                End If
                            End If
                            colOffset = 0
                            If ListPic.Count > 0 Then
                                lastCol = CInt(CallByName(PicInsRg.Columns(PicInsRg.Columns.Count), ResourceStrings.StringTable.GetString(8954), CallType.Get))
                                For Each picPath In ListPic
                                    picName = LCase(Path.GetFileName(picPath))
                                    If Strings.Right(picName, 4) = ResourceStrings.StringTable.GetString(31290) Or Strings.Right(picName, 4) = CStr(GetResourceText(31302)) Or Strings.Right(picName, 5) = ResourceStrings.StringTable.GetString(31314) Or Strings.Right(picName, 4) = ResourceStrings.StringTable.GetString(31328) Or Strings.Right(picName, 4) = ResourceStrings.StringTable.GetString(31250) Or Strings.Right(picName, 4) = ResourceStrings.StringTable.GetString(137556) Or Strings.Right(picName, 5) = CStr(GetResourceText(137568)) Or Strings.Right(picName, 5) = ResourceStrings.StringTable.GetString(599532) Then
                                        ' colOffset grows only for files that pass the extension
                                        ' test, so each accepted picture lands one column further
                                        ' right than the last one, and skipped files take no
                                        ' column.
                                        colOffset += 1
                                        ' A picture whose target would fall past the sheet's last
                                        ' column is skipped, but colOffset has already advanced
                                        ' for it.
                                        If lastCol + colOffset <= colCount Then
                                            ' Activation is tried only when _hasLoaded is set, and
                                            ' a failure there does not stop the insert.
                                            If _hasLoaded Then
                                                Try
                                                    PicInsRg.Activate()
                                                Catch ex As Exception
                                                End Try
                                            End If
                                            ExcelExport.AddinGlobals.SelectionCache = Path.GetFileName(picPath)
                                            offsetRg = PicInsRg.Offset(0, colOffset)
                                            ' A merged target is replaced by the Range read from
                                            ' its first cell before inserting.
                                            If CBool(offsetRg.MergeCells) Then
                                                offsetRg = CType(CallByName(offsetRg.Cells(1), ResourceStrings.StringTable.GetString(125526), CallType.Get), Range)
                                            End If
                                            ' forendelm counts inserted pictures across all cells
                                            ' and is passed together with cellTotal to the insert
                                            ' routine.
                                            forendelm += 1
                                            导入图片(offsetRg, picPath, CStr(ExcelExport.AddinGlobals.SelectionCache), forendelm, cellTotal)
                                            ' _isBusy is checked after every insert and again
                                            ' after every cell, so a stop request ends the run
                                            ' without finishing the current cell.
                                            If _isBusy Then
                                                Exit Sub
                                            End If
                                        End If
                                    End If
                                Next
                            End If
                        Else
                            '精确匹配
                            ListPic = Validation.ExcelHelper.GetFilesMatching(filepath, CType(IIf(DRTP_cZML.Checked, FileIO.SearchOption.SearchAllSubDirectories, FileIO.SearchOption.SearchTopLevelOnly), FileIO.SearchOption), New String() {cellText & ResourceStrings.StringTable.GetString(506156)}).ToList()
                            If DRTP_cZML.Checked Then
                                If GetChkCm(Me).Checked Then
                                    '去掉重名的图片
                                    ListName.Clear()
                                    For idx = ListPic.Count - 1 To 0 Step -1
                                        If ListName.Contains(Path.GetFileName(ListPic(idx))) Then
                                            ListPic.RemoveAt(idx)
                                        Else
                                            ListName.Add(Path.GetFileName(ListPic(idx)))
                                        End If
                                    Next
                                End If
                            End If
                            If ListPic.Count > 0 Then
                                For Each picPath In ListPic
                                    isMatch = False
                                    picName = LCase(Path.GetFileName(picPath))
                                    ' Both sides are lowercased, so the match ignores case.
                                    cellTextLower = LCase(cellText)
                                    ' If the cell text already ends in one of the listed
                                    ' extensions, the whole file name must match. Otherwise the
                                    ' file name is cut at the last separator and only that stem is
                                    ' compared, so a name with two separators loses only its last
                                    ' part.
                                    If Strings.Right(cellTextLower, 4) = ResourceStrings.StringTable.GetString(31290) Or Strings.Right(cellTextLower, 4) = CStr(GetResourceText(31302)) Or Strings.Right(cellTextLower, 5) = CStr(GetResourceText(31314)) Or Strings.Right(cellTextLower, 4) = ResourceStrings.StringTable.GetString(31328) Or Strings.Right(cellTextLower, 4) = CStr(GetResourceText(31250)) Or Strings.Right(cellTextLower, 4) = CStr(GetResourceText(137556)) Or Strings.Right(cellTextLower, 5) = CStr(GetResourceText(137568)) Or Strings.Right(cellTextLower, 5) = ResourceStrings.StringTable.GetString(599532) Then
                                        '单元格内容带有扩展名
                                        If cellTextLower = picName Then
                                            isMatch = True
                                        End If
                                    Else
                                        If InStrRev(picName, ResourceStrings.StringTable.GetString(16858)) > 0 Then
                                            picName = Strings.Left(picName, InStrRev(picName, ResourceStrings.StringTable.GetString(16858)) - 1)
                                        End If
                                        If cellTextLower = picName Then
                                            isMatch = True
                                        End If
                                        ' These three extensions are rejected even when the stem
                                        ' matches; the check applies only when the cell text
                                        ' carries no extension.
                                        If LCase(Path.GetExtension(picPath)) = CStr(GetResourceText(41816)) Then
                                            isMatch = False
                                        End If
                                        If LCase(Path.GetExtension(picPath)) = CStr(GetResourceText(54920)) Then
                                            isMatch = False
                                        End If
                                        If LCase(Path.GetExtension(picPath)) = ResourceStrings.StringTable.GetString(54934) Then
                                            isMatch = False
                                        End If
                                    End If

                                    If isMatch Then
                                        If _hasLoaded Then
                                            Try
                                                PicInsRg.Activate()
                                            Catch ex As Exception
                                            End Try
                                        End If
                                        ' The left and up moves happen only when the first cell's
                                        ' index is above 1, so Offset never goes before the first
                                        ' column or row; in that case the picture goes into the
                                        ' cell itself.
                                        Select Case YJTP
                                            Case 0
                                                ' PicInsRg is overwritten here, so when one cell has
                                                ' several exact matches, each further picture steps
                                                ' one more cell in the same direction from the
                                                ' previous one.
                                                PicInsRg = PicInsRg.Offset(0, 1)
                                            Case 1
                                                If CallByName(PicInsRg.Cells(1), ResourceStrings.StringTable.GetString(8954), CallType.Get) > 1 Then
                                                    PicInsRg = PicInsRg.Offset(0, -1)
                                                End If
                                            Case 2
                                                If CallByName(PicInsRg.Cells(1), ResourceStrings.StringTable.GetString(43732), CallType.Get) > 1 Then
                                                    PicInsRg = PicInsRg.Offset(-1, 0)
                                                End If
                                            Case 3
                                                PicInsRg = PicInsRg.Offset(1, 0)
                                        End Select
                                        ' Same rule as the fuzzy branch: a merged target is
                                        ' replaced by the Range read from its first cell.
                                        If CBool(PicInsRg.MergeCells) Then
                                            PicInsRg = CType(CallByName(PicInsRg.Cells(1), ResourceStrings.StringTable.GetString(125526), CallType.Get), Range)
                                        End If
                                        forendelm += 1
                                        ' The name passed on is the text after the last occurrence
                                        ' of the separator; when the separator is absent, InStrRev
                                        ' returns 0 and the whole path is kept.
                                        ExcelExport.AddinGlobals.SelectionCache = Strings.Right(picPath, Len(picPath) - InStrRev(picPath, CStr(GetResourceText(400))))
                                        导入图片(PicInsRg, picPath, CStr(ExcelExport.AddinGlobals.SelectionCache), forendelm, cellTotal)
                                    End If
                                Next
                            End If
                        End If
                    End If
                End If

                If _isBusy Then
                    Exit Sub
                End If
            Next cell

        Catch ex As Exception
            ' This is the only place in this method that clears _isInitializing.
            _isInitializing = False
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

End Class

End Namespace
