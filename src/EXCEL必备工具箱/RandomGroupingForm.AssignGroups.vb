Imports System.IO
Imports System.Text
Imports Microsoft.Office.Interop
Imports Microsoft.VisualBasic.CompilerServices

Namespace EXCEL必备工具箱
    Partial Public Class RandomGroupingForm
        Inherits Form

        ''' <summary>
        ''' Validates the active sheet, gives every data row a group number from 1 to groupCount,
        ''' and writes the numbers and summary formulas to a copy of the sheet. Row keys throughout
        ''' are data-row indexes 1 to rowCount, where index r is sheet row r + 1.
        ''' </summary>
        Private Sub BuildReport(sender As Object, e As EventArgs)
            Dim sortedRows As Dictionary(Of Integer, Integer)
            Dim scores As Dictionary(Of Integer, Decimal)
            Dim averageScore As Decimal
            Dim genders As Dictionary(Of Integer, String)
            Dim presetGroups As Dictionary(Of Integer, Integer)
            Dim similarNames, departments As Dictionary(Of Integer, String)
            Dim sourceSheet As Excel.Worksheet
            Dim workbook As Excel.Workbook
            Dim checkNames, checkDepartments, checkGender, usePresetGroups As Boolean
            Dim cellText As String
            Dim lastRow, rowCount, groupCount As Integer
            Dim data As Object(,)
            Dim maleCount As Integer
            Dim groupSizes(), maleQuota() As Integer
            Dim rowGroups As Dictionary(Of Integer, Integer)
            Dim namePinyin As Dictionary(Of Integer, String)
            Dim output As Object(,)
            Dim resultSheet, headerSheet, targetSheet As Excel.Worksheet
            Dim sizeRandom As Random
            Dim groupNo As Integer
            Dim nameText, pinyin, letterPinyin, filePath, entry As String
            Dim pinyinTable As KeyedTable
            Dim entries() As String
            Dim sameNames As IEnumerable(Of KeyValuePair(Of Integer, String))
            Dim groupRandom As Random
            Dim randomGroup, attempts As Integer
            Dim orderedScores As IEnumerable(Of KeyValuePair(Of Integer, Decimal))
            Dim rank, slotGroup, currentRow, preferredGroup As Integer
            Dim candidates As List(Of Integer)
            Dim fits As Boolean
            Dim totals As Dictionary(Of Integer, Decimal)
            Dim counts As Dictionary(Of Integer, Integer)
            Dim spreads As Dictionary(Of Integer, Decimal)
            Dim placedRow, placedGroup As Integer
            Dim placedScore As Decimal
            Dim averages As List(Of Decimal)
            Dim average As Decimal
            Dim best As KeyValuePair(Of Integer, Decimal)
            Dim rowTexts As Dictionary(Of Integer, String)
            Dim textValues As List(Of String)
            Dim sameTextRows As IEnumerable(Of KeyValuePair(Of Integer, String))
            Dim currentGroup, rowIndex, retries As Integer
            Dim placed As Boolean
            Dim departmentValues As List(Of String)
            Dim deptGroups As Dictionary(Of Integer, Integer)
            Dim usedGroups As List(Of Integer)
            Dim sameDepartment As IEnumerable(Of KeyValuePair(Of Integer, String))
            Dim memberRow, visited, keyRow, keyGroup, freeGroup, previousGroup As Integer
            Dim nameValues As List(Of String)
            Dim nameGroups As Dictionary(Of Integer, Integer)
            Dim nameUsedGroups As List(Of Integer)
            Dim sameName As IEnumerable(Of KeyValuePair(Of Integer, String))
            Dim nameRow, nameVisited, nameKeyRow, nameKeyGroup, nameFreeGroup, namePreviousGroup As Integer
            Dim groupTotals As Dictionary(Of Integer, Decimal)
            Dim groupMembers As Dictionary(Of Integer, Integer)
            Dim groupAverages As Dictionary(Of Integer, Decimal)
            Dim sortedRow, rowGroup As Integer
            Dim rowScore As Decimal
            Dim highGroup, lowGroup As Integer
            Dim spread As Decimal
            Dim highMembers, lowMembers As Dictionary(Of Integer, Decimal)
            Dim movable As List(Of Integer)
            Dim candidate As Integer
            Dim lowScore, highScore As Decimal
            Dim highGender As String
            Dim swapCosts As Dictionary(Of Integer, Decimal)
            Dim partner, partnerRow As Integer

            Try
                sortedRows = New Dictionary(Of Integer, Integer)()
                scores = New Dictionary(Of Integer, Decimal)()
                averageScore = 0
                genders = New Dictionary(Of Integer, String)()
                presetGroups = New Dictionary(Of Integer, Integer)()
                similarNames = New Dictionary(Of Integer, String)()
                departments = New Dictionary(Of Integer, String)()
                If ExcelExport.AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                    MsgBox(GetLocalizedText(37222), MsgBoxStyle.Information, GetLocalizedText(380))
                    Return
                End If
                sourceSheet = ExcelExport.AddinGlobals.ExcelApp.ActiveSheet
                workbook = ExcelExport.AddinGlobals.ExcelApp.ActiveWorkbook
                checkNames = GetTextBoxTM(Me).Checked
                checkDepartments = SheetCheckBox.Checked
                checkGender = CrossCheckBox.Checked
                usePresetGroups = ZeroDataCheckBox.Checked

                '检查表头
                headerSheet = sourceSheet
                ' Columns 1 and 2 are always checked. Column 3 is checked only with gender
                ' balancing, 4 only in score mode, 5 with presets and 6 with departments. A
                ' mismatch ends the run before anything is written.
                If Trim(CStr(CallByName(headerSheet.Cells(1, 1), GetLocalizedText(21678), CallType.Get))) <> GetLocalizedText(32476) Then
                    MsgBox(GetLocalizedText(37270), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Return
                End If
                If Trim(CStr(CallByName(headerSheet.Cells(1, 2), ResourceStrings.StringTable.GetString(21678), CallType.Get))) <> GetLocalizedText(32492) Then
                    MsgBox(GetLocalizedText(37332), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Return
                End If
                If CrossCheckBox.Checked Then
                    If Trim(CStr(CallByName(headerSheet.Cells(1, 3), ResourceStrings.StringTable.GetString(21678), CallType.Get))) <> ResourceStrings.StringTable.GetString(32500) Then
                        MsgBox(ResourceStrings.StringTable.GetString(37394), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        Return
                    End If
                End If
                If GetRadioButton1(Me).Checked Then
                    If GetRadioButton4(Me).Checked Then
                        If Trim(CStr(CallByName(headerSheet.Cells(1, 4), ResourceStrings.StringTable.GetString(21678), CallType.Get))) <> GetLocalizedText(32516) Then
                            MsgBox(GetLocalizedText(37456), MsgBoxStyle.Information, GetLocalizedText(380))
                            Return
                        End If
                    End If
                End If
                If ZeroDataCheckBox.Checked Then
                    If Trim(CStr(CallByName(headerSheet.Cells(1, 5), ResourceStrings.StringTable.GetString(21678), CallType.Get))) <> GetLocalizedText(32532) Then
                        MsgBox(ResourceStrings.StringTable.GetString(37518), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        Return
                    End If
                End If
                If SheetCheckBox.Checked Then
                    If Trim(CStr(CallByName(headerSheet.Cells(1, 6), GetLocalizedText(21678), CallType.Get))) <> GetLocalizedText(32554) Then
                        MsgBox(ResourceStrings.StringTable.GetString(37586), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        Return
                    End If
                End If
                headerSheet = Nothing
                cellText = ""

                lastRow = Validation.ExcelHelper.GetLastRow(sourceSheet, 2)
                rowCount = lastRow - 1
                groupCount = CInt(GetNumericUpDown1(Me).Value)
                ' At least groupCount + 1 data rows are required: with 4 groups the people must
                ' reach sheet row 6 or further. rowCount leaves out header row 1, and lastRow is
                ' taken from column 2.
                If lastRow <= 1 + groupCount Then
                    MsgBox(ResourceStrings.StringTable.GetString(37650), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Return
                End If
                ' The array from Range.Value is 1-based, so data(r, c) is sheet row r + 1, column
                ' c. Every dictionary below uses the same r as its row key.
                data = sourceSheet.Range(sourceSheet.Cells(2, 1), sourceSheet.Cells(lastRow, 7)).Value

                '检查姓名和性别
                maleCount = 0
                ' Every row needs a name in column 2, and with gender checked a value in column 3.
                ' The first bad row stops the run and is reported by its sheet row, r + 1.
                For row As Integer = 1 To rowCount
                    cellText = CStr(data(row, 2))
                    If cellText Is Nothing OrElse Trim(cellText) = "" Then
                        MsgBox(String.Format(GetLocalizedText(37698), row + 1), MsgBoxStyle.Information, GetLocalizedText(380))
                        CallByName(sourceSheet.Cells(row + 1, 2), GetLocalizedText(13336), CallType.Method)
                        Return
                    End If
                    If checkGender Then
                        cellText = CStr(data(row, 3))
                        If cellText Is Nothing OrElse Trim(cellText) = "" Then
                            MsgBox(String.Format(GetLocalizedText(37740), row + 1), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                            CallByName(sourceSheet.Cells(row + 1, 3), GetLocalizedText(13336), CallType.Method)
                            Return
                        End If
                        cellText = Trim(cellText)
                        ' Only the two gender values are accepted, and rows with the first value
                        ' are counted in maleCount. The quota logic assumes every row holds one of
                        ' the two.
                        If Not (cellText = ResourceStrings.StringTable.GetString(32640) Or cellText = ResourceStrings.StringTable.GetString(32596)) Then
                            MsgBox(String.Format(ResourceStrings.StringTable.GetString(37782), row + 1), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                            CallByName(sourceSheet.Cells(row + 1, 3), ResourceStrings.StringTable.GetString(13336), CallType.Method)
                            Return
                        End If
                        genders(row) = cellText
                        If cellText = GetLocalizedText(32640) Then
                            maleCount += 1
                        End If
                    End If
                Next

                '每组人数
                ReDim groupSizes(groupCount)
                ' Every group gets rowCount \ groupCount rows, and each remainder row adds one to
                ' a distinct, randomly drawn group. With 23 rows and 5 groups the base is 4, and
                ' three random groups get 5. The draw loop always ends because the remainder is
                ' smaller than groupCount, so some group is still at the base size. Index 0 is
                ' never used.
                For i As Integer = 1 To groupCount
                    groupSizes(i) = rowCount \ groupCount
                Next
                If rowCount Mod groupCount <> 0 Then
                    sizeRandom = New Random()
                    groupNo = 0
                    Randomize()
                    For i As Integer = 1 To rowCount Mod groupCount
                        Do
                            groupNo = sizeRandom.Next(1, groupCount + 1)
                        Loop While groupSizes(groupNo) >= rowCount \ groupCount + 1
                        groupSizes(groupNo) += 1
                    Next
                End If

                '每组男性人数
                ReDim maleQuota(groupCount)
                ' Quotas are filled only when gender is checked; otherwise they stay 0. The
                ' maleCount rows are split like group sizes, but deterministically: the first
                ' maleCount Mod groupCount groups get one more, so 7 over 3 groups gives 3, 2, 2.
                ' The other gender value is capped at groupSizes minus this quota, so the two caps
                ' add up to the group size.
                If checkGender Then
                    For i As Integer = 1 To groupCount
                        maleQuota(i) = maleCount \ groupCount
                    Next
                    For i As Integer = 1 To maleCount Mod groupCount
                        maleQuota(i) += 1
                    Next
                End If

                ' 0 means unassigned. Every row from 1 to rowCount has a key, which later passes
                ' and the output loop rely on.
                rowGroups = New Dictionary(Of Integer, Integer)()
                For i As Integer = 1 To rowCount
                    rowGroups(i) = 0
                Next

                '预设组别
                If usePresetGroups Then
                    Dim groupNumbers As New List(Of Integer)()
                    For i As Integer = 1 To groupCount
                        groupNumbers.Add(i)
                    Next
                    ' A preset is kept only when it is numeric and, after CInt rounding, names a
                    ' group from 1 to groupCount; anything else leaves the row at 0. The random
                    ' and label placements act only on rows still at 0, so preset rows keep their
                    ' group there.
                    For i As Integer = 1 To rowCount
                        If data(i, 5) IsNot Nothing Then
                            If IsNumeric(data(i, 5)) Then
                                If groupNumbers.Contains(CInt(data(i, 5))) Then
                                    rowGroups(i) = CInt(data(i, 5))
                                    presetGroups(i) = CInt(data(i, 5))
                                End If
                            End If
                        End If
                    Next
                End If

                '同音姓名
                namePinyin = New Dictionary(Of Integer, String)()
                If checkNames Then
                    nameText = ""
                    letterPinyin = ""
                    pinyin = ""
                    pinyinTable = New KeyedTable()
                    ' A false IsValidName result stops the run before any file is touched.
                    If Not IsValidName(ResourceStrings.StringTable.GetString(37834)) Then
                        MsgBox(ResourceStrings.StringTable.GetString(37852), MsgBoxStyle.Critical, GetLocalizedText(380))
                        Return
                    End If
                    filePath = Environ(ResourceStrings.StringTable.GetString(388)) & ResourceStrings.StringTable.GetString(37916)
                    If File.Exists(filePath) Then
                        File.Delete(filePath)
                    End If
                    File.WriteAllText(Environ(GetLocalizedText(388)) & ResourceStrings.StringTable.GetString(37958), GetLocalizedText(37978))
                    entries = File.ReadAllText(filePath, Encoding.GetEncoding(GetLocalizedText(1274))).Replace(GetLocalizedText(28186), ResourceStrings.StringTable.GetString(38018)).Split(";"c)
                    For Each entry In entries
                        ' Entries are split on ';'. The first character of an entry becomes the
                        ' key, and everything from its third character on becomes the value.
                        ' Entries of two characters or fewer are dropped.
                        If Len(entry) > 2 Then
                            pinyinTable.DIC(Strings.Left(entry, 1)) = Strings.Right(entry, Len(entry) - 2)
                        End If
                    Next
                    For row As Integer = 1 To rowCount
                        If data(row, 2) IsNot Nothing Then
                            nameText = Trim(CStr(data(row, 2)))
                            pinyin = ""
                            ' Each character is converted on its own and the results are joined.
                            ' Two names match only when every character gives the same reading in
                            ' the same order.
                            For k As Integer = 1 To Len(nameText)
                                letterPinyin = pinyinTable.ConvertAll(Mid(nameText, k, 1), True, False)
                                pinyin = pinyin & letterPinyin
                            Next
                            namePinyin(row) = pinyin
                        Else
                            namePinyin(row) = ""
                        End If
                    Next
                    pinyinTable.Dispose()
                    ' similarNames ends up holding only rows whose full reading is shared by at
                    ' least one other row, and a reading already recorded is not looked up again.
                    ' If rows 3 and 9 give the same reading, both are added with that reading as
                    ' their value.
                    For Each namePattern As String In namePinyin.Values
                        If Not similarNames.Values.Contains(namePattern) Then
                            sameNames = From kv In namePinyin Where kv.Value = namePattern Select kv
                            If sameNames.Count() >= 2 Then
                                For Each item As KeyValuePair(Of Integer, String) In sameNames
                                    similarNames(item.Key) = item.Value
                                Next
                            End If
                        End If
                    Next
                End If

                '部门
                If checkDepartments Then
                    ' Only rows with a non-blank department are recorded, trimmed.
                    ' departments.Count is therefore the number of such rows, not of distinct
                    ' departments.
                    For row As Integer = 1 To rowCount
                        If data(row, 6) IsNot Nothing Then
                            If Trim(CStr(data(row, 6))) <> "" Then
                                departments(row) = Trim(CStr(data(row, 6)))
                            End If
                        End If
                    Next
                End If

                '随机分组
                If SheetSplitRadio.Checked Then
                    groupRandom = New Random()
                    randomGroup = 0
                    Randomize()
                    For row As Integer = 1 To rowCount
                        attempts = 0
                        Do While rowGroups(row) = 0
                            attempts += 1
                            randomGroup = groupRandom.Next(1, groupCount + 1)
                            ' The attempt limit is rowCount * groupCount divided by the row counts
                            ' of similarNames and departments, each taken as 1 when empty, using
                            ' floating division. With 40 rows, 4 groups, 8 similar-name rows and
                            ' no departments, the limit is 160 / 8 = 20 attempts. Once it is
                            ' passed, the last drawn group is taken even if it is full or breaks a
                            ' rule.
                            If attempts > rowCount * groupCount / IIf(similarNames.Count > 0, similarNames.Count, 1) / IIf(departments.Count > 0, departments.Count, 1) Then
                                rowGroups(row) = randomGroup
                                Exit Do
                            End If
                            ' A full group, a true result from HasMatchingEntry or a gender count
                            ' at its cap rejects the drawn group, and a new one is drawn.
                            If CountKeysWithValue(rowGroups, randomGroup) >= groupSizes(randomGroup) Then Continue Do
                            If checkNames Then
                                If HasMatchingEntry(rowGroups, similarNames, groupCount, randomGroup, namePinyin(row)) Then Continue Do
                            End If
                            If checkDepartments Then
                                If HasMatchingEntry(rowGroups, departments, groupCount, randomGroup, data(row, 6)) Then Continue Do
                            End If
                            ' The first gender value is capped at maleQuota, and the second at
                            ' groupSizes minus maleQuota for the same group.
                            If checkGender Then
                                If genders(row) = ResourceStrings.StringTable.GetString(32640) Then
                                    If CountMatchingKeys(rowGroups, genders, randomGroup, genders(row)) >= maleQuota(randomGroup) Then Continue Do
                                End If
                                If genders(row) = ResourceStrings.StringTable.GetString(32596) Then
                                    If CountMatchingKeys(rowGroups, genders, randomGroup, genders(row)) >= groupSizes(randomGroup) - maleQuota(randomGroup) Then Continue Do
                                End If
                            End If
                            If rowGroups(row) = 0 Then
                                rowGroups(row) = randomGroup
                            End If
                        Loop
                    Next
                End If

                If GetRadioButton1(Me).Checked Then
                    '按成绩蛇形分组
                    If GetRadioButton4(Me).Checked Then
                        ' Blank and non-numeric scores count as 0. Those rows rank last and still
                        ' count toward group and overall averages.
                        For row As Integer = 1 To rowCount
                            If data(row, 4) Is Nothing Then
                                scores(row) = 0
                            ElseIf IsNumeric(data(row, 4)) Then
                                If TypeName(data(row, 4)) <> GetLocalizedText(10292) Then
                                    scores(row) = CDec(data(row, 4))
                                Else
                                    scores(row) = CDec(CDbl(data(row, 4)))
                                End If
                            Else
                                scores(row) = 0
                            End If
                        Next
                        ' averageScore is the mean over every row, zeros included. The balancing
                        ' pass uses it as the target for a swap.
                        averageScore = scores.Values.Average()
                        rank = 0
                        ' Ranks are 1-based, and rank 1 is the highest score. Equal scores keep
                        ' the enumeration order of scores, because OrderBy is a stable sort.
                        orderedScores = From kv In scores Order By kv.Value Descending Select kv
                        For Each item As KeyValuePair(Of Integer, Decimal) In orderedScores
                            rank += 1
                            sortedRows(rank) = item.Key
                        Next
                        slotGroup = 0
                        currentRow = 0
                        SetBusy(True)
                        GetProgressBar1(Me).Value = 0
                        ProgressBar1.Maximum = rowCount
                        For position As Integer = 1 To rowCount
                            Dim groupCounts As Dictionary(Of Integer, Integer)
                            ProgressBar1.Value += 1
                            ' DoEvents lets the form handle a cancel between rows. On cancel, the
                            ' Excel display settings are switched back on and the method returns
                            ' before anything is written.
                            Application.DoEvents()
                            If CancelRequested Then
                                ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                                ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
                                ExcelExport.AddinGlobals.ExcelApp.AskToUpdateLinks = True
                                Return
                            End If
                            ' Snake order: positions are taken in rounds of groupCount. Even
                            ' rounds (counting from 0) run through groups 1 to groupCount, and odd
                            ' rounds run back down. With 3 groups, positions 1-3 go to groups 1,
                            ' 2, 3, positions 4-6 go to 3, 2, 1, and position 7 goes to group 1
                            ' again.
                            If ((position - 1) \ groupCount) Mod 2 = 0 Then
                                slotGroup = position Mod groupCount
                                If slotGroup = 0 Then
                                    slotGroup = groupCount
                                End If
                            Else
                                If position Mod groupCount = 0 Then
                                    slotGroup = 1
                                Else
                                    slotGroup = groupCount - position Mod groupCount + 1
                                End If
                            End If
                            currentRow = sortedRows(position)
                            candidates = New List(Of Integer)()
                            preferredGroup = slotGroup
                            ' The scan starts at the snake group and wraps from groupCount back to
                            ' 1, so candidates are listed in wrap order from preferredGroup.
                            slotGroup -= 1
                            For k As Integer = 1 To groupCount
                                slotGroup += 1
                                If slotGroup > groupCount Then
                                    slotGroup = 1
                                End If
                                fits = True
                                If CountKeysWithValue(rowGroups, slotGroup) >= groupSizes(slotGroup) Then
                                    fits = False
                                Else
                                    If checkNames Then
                                        If HasMatchingEntry(rowGroups, similarNames, groupCount, slotGroup, namePinyin(currentRow)) Then
                                            fits = False
                                        End If
                                    End If
                                    If checkDepartments Then
                                        If fits Then
                                            If HasMatchingEntry(rowGroups, departments, groupCount, slotGroup, data(currentRow, 6)) Then
                                                fits = False
                                            End If
                                        End If
                                    End If
                                    If checkGender Then
                                        If fits Then
                                            If genders(currentRow) = GetLocalizedText(32640) Then
                                                If CountMatchingKeys(rowGroups, genders, slotGroup, genders(currentRow)) >= maleQuota(slotGroup) Then
                                                    fits = False
                                                End If
                                            End If
                                            If genders(currentRow) = ResourceStrings.StringTable.GetString(32596) Then
                                                If CountMatchingKeys(rowGroups, genders, slotGroup, genders(currentRow)) >= groupSizes(slotGroup) - maleQuota(slotGroup) Then
                                                    fits = False
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                                If fits Then
                                    If Not candidates.Contains(slotGroup) Then
                                        candidates.Add(slotGroup)
                                    End If
                                End If
                            Next
                            ' When no group passes every rule, all groups become candidates again.
                            ' Capacity, name, department and gender limits are then all dropped
                            ' for this row.
                            If candidates.Count = 0 Then
                                For k As Integer = 1 To groupCount
                                    candidates.Add(k)
                                Next
                            End If

                            totals = New Dictionary(Of Integer, Decimal)()
                            counts = New Dictionary(Of Integer, Integer)()
                            spreads = New Dictionary(Of Integer, Decimal)()
                            ' Totals and counts cover only ranks 1 to position, so groups are
                            ' compared on the higher-ranked rows already placed. The current row
                            ' is still 0 here unless it was preset, and lower-ranked preset rows
                            ' are not counted yet.
                            For k As Integer = 1 To position
                                placedRow = sortedRows(k)
                                placedGroup = rowGroups(placedRow)
                                placedScore = scores(placedRow)
                                If placedGroup <> 0 Then
                                    If Not totals.Keys.Contains(placedGroup) Then
                                        totals(placedGroup) = placedScore
                                    Else
                                        totals(placedGroup) += placedScore
                                    End If
                                    If Not counts.Keys.Contains(placedGroup) Then
                                        counts(placedGroup) = 1
                                    Else
                                        counts(placedGroup) += 1
                                    End If
                                End If
                            Next
                            ' If any candidate group has nobody among those ranks yet, an unplaced
                            ' row goes to the first such candidate in scan order from
                            ' preferredGroup and the spread comparison is skipped.
                            For Each grp As Integer In candidates
                                If rowGroups(currentRow) = 0 AndAlso Not counts.Keys.Contains(grp) Then
                                    rowGroups(currentRow) = grp
                                    Exit For
                                End If
                            Next
                            ' Reaching this point means every candidate already appears in counts,
                            ' so counts(grp) cannot miss. Only candidates with the smallest placed
                            ' count are kept, which keeps group sizes level as the snake order
                            ' drifts.
                            If rowGroups(currentRow) = 0 Then
                                groupCounts = New Dictionary(Of Integer, Integer)()
                                For Each grp As Integer In candidates
                                    groupCounts(grp) = counts(grp)
                                Next
                                candidates = (From kv In groupCounts Where kv.Value = groupCounts.Values.Min() Select kv.Key).ToList()
                                ' Each remaining candidate is tried by adding the row's score,
                                ' taking max minus min over all group averages, and then undoing
                                ' the addition. Example: averages 80 and 70 with 2 members each.
                                ' Adding a 60 to the first gives 73.33 and 70, a spread of 3.33.
                                ' Adding it to the second gives 80 and 66.67, a spread of 13.33.
                                For Each grp As Integer In candidates
                                    totals(grp) += scores(currentRow)
                                    counts(grp) += 1
                                    averages = New List(Of Decimal)()
                                    average = 0
                                    For k As Integer = 1 To groupCount
                                        If counts.Keys.Contains(k) Then
                                            average = totals(k) / counts(k)
                                            averages.Add(average)
                                        End If
                                    Next
                                    spreads(grp) = averages.Max() - averages.Min()
                                    totals(grp) -= scores(currentRow)
                                    counts(grp) -= 1
                                Next
                                If rowGroups(currentRow) = 0 Then
                                    ' The lowest spread wins. OrderBy is a stable sort, so on a
                                    ' tie the candidate met first in the scan from preferredGroup
                                    ' is chosen.
                                    best = spreads.OrderBy(Function(kv) kv.Value).First()
                                    rowGroups(currentRow) = best.Key
                                End If
                            End If
                        Next
                        SetBusy(False)
                    End If

                    '按第7列内容分组
                    If RadioTDTJ.Checked Then
                        Dim groupText As String
                        rowTexts = New Dictionary(Of Integer, String)()
                        textValues = New List(Of String)()
                        groupText = ""
                        ' Rows are grouped by the trimmed label in column 7, with all blank cells
                        ' sharing the label "". Labels are taken in order of first appearance.
                        For row As Integer = 1 To rowCount
                            If data(row, 7) Is Nothing Then
                                groupText = ""
                            ElseIf Trim(CStr(data(row, 7))) = "" Then
                                groupText = ""
                            Else
                                groupText = Trim(CStr(data(row, 7)))
                            End If
                            rowTexts(row) = groupText
                            If Not textValues.Contains(groupText) Then
                                textValues.Add(groupText)
                            End If
                        Next
                        currentGroup = 0
                        rowIndex = 0
                        ' Rows are dealt round-robin, label by label, and currentGroup carries
                        ' over from one label to the next. With 3 groups and a first label on 4
                        ' rows, those rows go to groups 1, 2, 3, 1, and the next label starts at
                        ' group 2. Preset rows still advance currentGroup.
                        For Each groupText In textValues
                            sameTextRows = From kv In rowTexts Where kv.Value = groupText Select kv
                            If sameTextRows.Count() > 0 Then
                                For Each item As KeyValuePair(Of Integer, String) In sameTextRows
                                    rowIndex = item.Key
                                    currentGroup += 1
                                    If currentGroup > groupCount Then
                                        currentGroup = 1
                                    End If
                                    If rowGroups(rowIndex) = 0 Then
                                        placed = True
                                        If CountKeysWithValue(rowGroups, currentGroup) < groupSizes(currentGroup) Then
                                            If checkNames Then
                                                If HasMatchingEntry(rowGroups, similarNames, groupCount, currentGroup, namePinyin(rowIndex)) Then
                                                    placed = False
                                                End If
                                            End If
                                            If placed Then
                                                If checkDepartments Then
                                                    If HasMatchingEntry(rowGroups, departments, groupCount, currentGroup, data(rowIndex, 6)) Then
                                                        placed = False
                                                    End If
                                                End If
                                            End If
                                            If placed Then
                                                If checkGender Then
                                                    If genders(rowIndex) = GetLocalizedText(32640) Then
                                                        If CountMatchingKeys(rowGroups, genders, currentGroup, genders(rowIndex)) >= maleQuota(currentGroup) Then
                                                            placed = False
                                                        End If
                                                    End If
                                                    If genders(rowIndex) = ResourceStrings.StringTable.GetString(32596) Then
                                                        If CountMatchingKeys(rowGroups, genders, currentGroup, genders(rowIndex)) >= groupSizes(currentGroup) - maleQuota(currentGroup) Then
                                                            placed = False
                                                        End If
                                                    End If
                                                End If
                                            End If
                                            If placed Then
                                                rowGroups(rowIndex) = currentGroup
                                            End If
                                        End If
                                    End If
                                    retries = 0
                                    ' If the dealt group is rejected, the row moves on to the
                                    ' following groups. currentGroup is left where the row landed,
                                    ' so the next row continues from there.
                                    Do While rowGroups(rowIndex) = 0
                                        retries += 1
                                        ' This is the same limit as in the random pass. Past it,
                                        ' the row takes whatever group currentGroup has reached,
                                        ' ignoring capacity, name, department and gender rules.
                                        If retries > rowCount * groupCount / IIf(similarNames.Count > 0, similarNames.Count, 1) / IIf(departments.Count > 0, departments.Count, 1) Then
                                            rowGroups(rowIndex) = currentGroup
                                            Exit Do
                                        End If
                                        currentGroup += 1
                                        If currentGroup > groupCount Then
                                            currentGroup = 1
                                        End If
                                        If CountKeysWithValue(rowGroups, currentGroup) >= groupSizes(currentGroup) Then Continue Do
                                        If checkNames Then
                                            If HasMatchingEntry(rowGroups, similarNames, groupCount, currentGroup, namePinyin(rowIndex)) Then Continue Do
                                        End If
                                        If checkDepartments Then
                                            If HasMatchingEntry(rowGroups, departments, groupCount, currentGroup, data(rowIndex, 6)) Then Continue Do
                                        End If
                                        If checkGender Then
                                            If genders(rowIndex) = GetLocalizedText(32640) Then
                                                If CountMatchingKeys(rowGroups, genders, currentGroup, genders(rowIndex)) >= maleQuota(currentGroup) Then Continue Do
                                            End If
                                            If genders(rowIndex) = ResourceStrings.StringTable.GetString(32596) Then
                                                If CountMatchingKeys(rowGroups, genders, currentGroup, genders(rowIndex)) >= groupSizes(currentGroup) - maleQuota(currentGroup) Then Continue Do
                                            End If
                                        End If
                                        If rowGroups(rowIndex) = 0 Then
                                            rowGroups(rowIndex) = currentGroup
                                        End If
                                    Loop
                                Next
                            End If
                        Next
                    End If
                End If

                '同部门的人分到不同组
                If checkDepartments Then
                    If departments.Count > 0 Then
                        departmentValues = New List(Of String)()
                        freeGroup = 0
                        For Each dept As String In departments.Values
                            If Not departmentValues.Contains(dept) Then
                                departmentValues.Add(dept)
                            End If
                        Next
                        ' For a department with two or more members, deptGroups maps each member
                        ' row to its current group and usedGroups holds the distinct groups. A
                        ' single-member department leaves both empty, so nothing moves.
                        For Each department As String In departmentValues
                            deptGroups = New Dictionary(Of Integer, Integer)()
                            usedGroups = New List(Of Integer)()
                            sameDepartment = From kv In departments Where kv.Value = department Select kv
                            If sameDepartment.Count() >= 2 Then
                                memberRow = 0
                                For Each member As KeyValuePair(Of Integer, String) In sameDepartment
                                    memberRow = member.Key
                                    deptGroups(memberRow) = rowGroups(memberRow)
                                    If Not usedGroups.Contains(rowGroups(memberRow)) Then
                                        usedGroups.Add(rowGroups(memberRow))
                                    End If
                                Next
                            End If
                            ' When usedGroups already covers every group there is no free group to
                            ' move into, and the department is left as it is.
                            If usedGroups.Count <> groupCount Then
                                visited = 0
                                ' Members are walked from last to first, and the first one
                                ' visited, the last member, is never moved.
                                For idx As Integer = deptGroups.Keys.Count - 1 To 0 Step -1
                                    visited += 1
                                    If visited = 1 Then Continue For
                                    keyRow = deptGroups.Keys.ElementAtOrDefault(idx)
                                    keyGroup = deptGroups.Values.ElementAtOrDefault(idx)
                                    ' A member moves only when HasDuplicateValue reports its group
                                    ' within deptGroups and FindUnusedGroup returns a group above
                                    ' 0. The new group is added to usedGroups and deptGroups so
                                    ' later members see it as taken.
                                    If Not HasDuplicateValue(deptGroups, keyGroup) Then Continue For
                                    freeGroup = FindUnusedGroup(usedGroups, groupCount)
                                    If freeGroup <= 0 Then Continue For
                                    previousGroup = keyGroup
                                    rowGroups(keyRow) = freeGroup
                                    usedGroups.Add(freeGroup)
                                    deptGroups(keyRow) = freeGroup
                                    ' One row from the free group is sent back to the member's old
                                    ' group so group sizes stay the same. Only rows with no
                                    ' preset, no department and no similar name qualify, so the
                                    ' returned row carries no rule of its own. With gender checked
                                    ' it must also share the member's gender, which keeps both
                                    ' quotas. Rows are searched from the bottom, and if none
                                    ' qualifies the free group grows by one.
                                    For other As Integer = rowCount To 1 Step -1
                                        If other = keyRow Then Continue For
                                        If rowGroups(other) <> freeGroup Then Continue For
                                        If presetGroups.Keys.Contains(other) Then Continue For
                                        If departments.Keys.Contains(other) Then Continue For
                                        If similarNames.Keys.Contains(other) Then Continue For
                                        If checkGender Then
                                            If genders(other) <> genders(keyRow) Then Continue For
                                            rowGroups(other) = previousGroup
                                            Exit For
                                        Else
                                            rowGroups(other) = previousGroup
                                            Exit For
                                        End If
                                    Next
                                Next
                            End If
                        Next
                    End If
                End If

                '同音姓名分到不同组
                If checkNames Then
                    If similarNames.Count > 0 Then
                        nameValues = New List(Of String)()
                        nameFreeGroup = 0
                        For Each value As String In similarNames.Values
                            If Not nameValues.Contains(value) Then
                                nameValues.Add(value)
                            End If
                        Next
                        ' This is the same repair for rows sharing a reading, using nameGroups and
                        ' nameUsedGroups. It runs after the department pass, and its swap-back
                        ' rows also exclude department rows.
                        For Each nameValue As String In nameValues
                            nameGroups = New Dictionary(Of Integer, Integer)()
                            nameUsedGroups = New List(Of Integer)()
                            sameName = From kv In similarNames Where kv.Value = nameValue Select kv
                            If sameName.Count() >= 2 Then
                                nameRow = 0
                                For Each member As KeyValuePair(Of Integer, String) In sameName
                                    nameRow = member.Key
                                    nameGroups(nameRow) = rowGroups(nameRow)
                                    If Not nameUsedGroups.Contains(rowGroups(nameRow)) Then
                                        nameUsedGroups.Add(rowGroups(nameRow))
                                    End If
                                Next
                            End If
                            If nameUsedGroups.Count <> groupCount Then
                                nameVisited = 0
                                For idx As Integer = nameGroups.Keys.Count - 1 To 0 Step -1
                                    nameVisited += 1
                                    If nameVisited = 1 Then Continue For
                                    nameKeyRow = nameGroups.Keys.ElementAtOrDefault(idx)
                                    nameKeyGroup = nameGroups.Values.ElementAtOrDefault(idx)
                                    If Not HasDuplicateValue(nameGroups, nameKeyGroup) Then Continue For
                                    nameFreeGroup = FindUnusedGroup(nameUsedGroups, groupCount)
                                    If nameFreeGroup <= 0 Then Continue For
                                    namePreviousGroup = nameKeyGroup
                                    rowGroups(nameKeyRow) = nameFreeGroup
                                    nameUsedGroups.Add(nameFreeGroup)
                                    nameGroups(nameKeyRow) = nameFreeGroup
                                    For other As Integer = rowCount To 1 Step -1
                                        If other = nameKeyRow Then Continue For
                                        If rowGroups(other) <> nameFreeGroup Then Continue For
                                        If presetGroups.Keys.Contains(other) Then Continue For
                                        If departments.Keys.Contains(other) Then Continue For
                                        If similarNames.Keys.Contains(other) Then Continue For
                                        If checkGender Then
                                            If genders(other) <> genders(nameKeyRow) Then Continue For
                                            rowGroups(other) = namePreviousGroup
                                            Exit For
                                        Else
                                            rowGroups(other) = namePreviousGroup
                                            Exit For
                                        End If
                                    Next
                                Next
                            End If
                        Next
                    End If
                End If

                '平衡各组平均分
                If TotalSplitRadio.Checked Then
                    If GetRadioButton4(Me).Checked Then
                        ' Balancing runs only in score mode with more than five rows per group,
                        ' and only if the user answers Yes. With 4 groups this needs at least 21
                        ' rows.
                        If rowCount > 5 * groupCount Then
                            If MsgBox(GetLocalizedText(38024), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, ResourceStrings.StringTable.GetString(380)) = MsgBoxResult.Yes Then
                                SetBusy(True)
                                ProgressBar1.Value = 0
                                ProgressBar1.Maximum = rowCount
                                ' There are at most rowCount passes. Each pass recomputes group
                                ' averages, takes the highest and lowest groups, and makes at most
                                ' one swap between them. A pass without a swap changes nothing, so
                                ' later passes repeat the same result until the limit.
                                For pass As Integer = 1 To rowCount
                                    ProgressBar1.Value += 1
                                    Application.DoEvents()
                                    If CancelRequested Then
                                        ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                                        ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
                                        ExcelExport.AddinGlobals.ExcelApp.AskToUpdateLinks = True
                                        Return
                                    End If
                                    groupTotals = New Dictionary(Of Integer, Decimal)()
                                    groupMembers = New Dictionary(Of Integer, Integer)()
                                    groupAverages = New Dictionary(Of Integer, Decimal)()
                                    For k As Integer = 1 To rowCount
                                        sortedRow = sortedRows(k)
                                        rowGroup = rowGroups(sortedRow)
                                        rowScore = scores(sortedRow)
                                        If rowGroup <> 0 Then
                                            If Not groupTotals.Keys.Contains(rowGroup) Then
                                                groupTotals(rowGroup) = rowScore
                                                groupMembers(rowGroup) = 1
                                            Else
                                                groupTotals(rowGroup) += rowScore
                                                groupMembers(rowGroup) += 1
                                            End If
                                        End If
                                    Next
                                    For grp As Integer = 1 To groupCount
                                        If groupMembers.Keys.Contains(grp) Then
                                            groupAverages(grp) = groupTotals(grp) / groupMembers(grp)
                                        End If
                                    Next
                                    best = groupAverages.OrderByDescending(Function(kv) kv.Value).First()
                                    highGroup = best.Key
                                    best = groupAverages.OrderBy(Function(kv) kv.Value).First()
                                    lowGroup = best.Key
                                    spread = groupAverages.Values.Max() - groupAverages.Values.Min()
                                    highMembers = New Dictionary(Of Integer, Decimal)()
                                    For row As Integer = 1 To rowCount
                                        If rowGroups(row) = highGroup Then
                                            highMembers(row) = scores(row)
                                        End If
                                    Next
                                    highMembers = highMembers.OrderByDescending(Function(kv) kv.Value).ToDictionary(Function(kv) kv.Key, Function(kv) kv.Value)
                                    movable = New List(Of Integer)()
                                    ' highMembers is sorted by score, highest first. Starting at
                                    ' index 2 leaves the two highest scorers of the top group in
                                    ' place. Preset, similar-name and department rows are skipped,
                                    ' so a swap does not move rows the earlier passes placed by
                                    ' rule.
                                    For idx As Integer = 2 To highMembers.Keys.Count - 1
                                        candidate = highMembers.Keys.ElementAtOrDefault(idx)
                                        If usePresetGroups Then
                                            If presetGroups.Keys.Contains(candidate) Then Continue For
                                        End If
                                        If checkNames Then
                                            If similarNames.Keys.Contains(candidate) Then Continue For
                                        End If
                                        If checkDepartments Then
                                            If departments.Keys.Contains(candidate) Then Continue For
                                        End If
                                        movable.Add(highMembers.Keys.ElementAtOrDefault(idx))
                                    Next
                                    ' With nothing movable in the top group, balancing stops for
                                    ' good.
                                    If movable.Count = 0 Then
                                        Exit For
                                    End If
                                    lowMembers = New Dictionary(Of Integer, Decimal)()
                                    For row As Integer = 1 To rowCount
                                        If rowGroups(row) = lowGroup Then
                                            lowMembers(row) = scores(row)
                                        End If
                                    Next
                                    lowMembers = lowMembers.OrderBy(Function(kv) kv.Value).ToDictionary(Function(kv) kv.Key, Function(kv) kv.Value)
                                    lowScore = 0
                                    highScore = 0
                                    highGender = ""
                                    For Each mover As Integer In movable
                                        If checkGender Then
                                            highGender = genders(mover)
                                        End If
                                        highScore = scores(mover)
                                        swapCosts = New Dictionary(Of Integer, Decimal)()
                                        For idx As Integer = 0 To lowMembers.Keys.Count - 1
                                            partner = lowMembers.Keys.ElementAtOrDefault(idx)
                                            If usePresetGroups Then
                                                If presetGroups.Keys.Contains(partner) Then Continue For
                                            End If
                                            If checkNames Then
                                                If similarNames.Keys.Contains(partner) Then Continue For
                                            End If
                                            If checkDepartments Then
                                                If departments.Keys.Contains(partner) Then Continue For
                                            End If
                                            If checkGender Then
                                                ' A partner must be free of the same rules and score
                                                ' lower than the mover. With gender checked it must
                                                ' share the mover's gender, which keeps the quotas.
                                                ' The score gap may be at most 2 * spread * the top
                                                ' group's size: with spread 3 and 5 members, gaps up
                                                ' to 30 are allowed.
                                                If genders(partner) <> highGender Then Continue For
                                            End If
                                            lowScore = scores(partner)
                                            If lowScore >= highScore Then Continue For
                                            If highScore - lowScore > 2 * spread * groupMembers(highGroup) Then Continue For
                                            ' The cost is how far the top group's average would
                                            ' sit from averageScore after the swap. Example: a
                                            ' total of 420 over 5 members, mover 90, partner 70
                                            ' and averageScore 80 gives (420 - 90 + 70) / 5 = 80,
                                            ' a cost of 0.
                                            swapCosts(partner) = Math.Abs((groupTotals(highGroup) - highScore + lowScore) / groupMembers(highGroup) - averageScore)
                                        Next
                                        ' Movers are tried from the highest score down, and the
                                        ' pass ends at the first mover that finds a partner. The
                                        ' swap keeps both group sizes unchanged.
                                        If swapCosts.Keys.Count > 0 Then
                                            best = swapCosts.OrderBy(Function(kv) kv.Value).First()
                                            partnerRow = best.Key
                                            rowGroups(mover) = rowGroups(partnerRow)
                                            rowGroups(partnerRow) = highGroup
                                            Exit For
                                        End If
                                    Next
                                Next
                                SetBusy(False)
                            End If
                        End If
                    End If
                End If

                '输出结果
                output = New Object(rowCount - 1, 0) {}
                ' There is one output row per data row, in sheet order. rowGroups has keys 1 to
                ' rowCount, so i + 1 always exists.
                For i As Integer = 0 To rowGroups.Keys.Count - 1
                    output(i, 0) = rowGroups(i + 1)
                Next
                ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = False
                ' Worksheet.Copy places the copy after the last sheet and makes it active, which
                ' is how resultSheet gets it. All writes below go to the copy.
                sourceSheet.Copy(After:=workbook.Sheets(workbook.Sheets.Count))
                resultSheet = ExcelExport.AddinGlobals.ExcelApp.ActiveSheet
                targetSheet = resultSheet
                ' A copied sheet keeps the source's protection, so it is unprotected before
                ' writing.
                If IsWorksheetProtected(targetSheet) Then
                    targetSheet.Unprotect()
                End If
                cellText = CStr(GetColumnLabel(Math.Max(targetSheet.UsedRange.Columns.Count, 8)))
                CallByName(targetSheet.Columns(ResourceStrings.StringTable.GetString(38076) & cellText), ResourceStrings.StringTable.GetString(38084), CallType.Method)
                CallByName(targetSheet.Columns(ResourceStrings.StringTable.GetString(38100)), GetLocalizedText(13302), CallType.Method)
                NewLateBinding.LateCall(targetSheet.Columns(GetLocalizedText(38110)), Nothing, GetLocalizedText(38120), New Object() {Excel.XlPasteType.xlPasteFormats}, New String() {GetLocalizedText(38148)}, Nothing, Nothing, True)
                targetSheet.Range(GetLocalizedText(38162)).Interior.ThemeColor = Excel.XlThemeColor.xlThemeColorAccent4
                targetSheet.Range(GetLocalizedText(38162)).Interior.TintAndShade = 0.4
                targetSheet.Range(ResourceStrings.StringTable.GetString(38162)).Value = ResourceStrings.StringTable.GetString(38170)
                targetSheet.Range(ResourceStrings.StringTable.GetString(38110)).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                ' The range ends at lastRow so its height matches the rowCount rows of output.
                targetSheet.Range(targetSheet.Range(ResourceStrings.StringTable.GetString(17776)), targetSheet.Range(ResourceStrings.StringTable.GetString(22302) & CStr(lastRow))).Value = output
                ' Sorting is optional and comes after the group numbers are written, so the
                ' numbers move with their rows.
                If PartCheckBox.Checked Then
                    targetSheet.Sort.SortFields.Add(targetSheet.Range(ResourceStrings.StringTable.GetString(38182) & CStr(lastRow)))
                    targetSheet.Sort.Header = Excel.XlYesNoGuess.xlNo
                    targetSheet.Sort.SetRange(targetSheet.Range(GetLocalizedText(38194) & CStr(lastRow)))
                    targetSheet.Sort.Apply()
                End If
                targetSheet.Range(ResourceStrings.StringTable.GetString(38206)).Value = ResourceStrings.StringTable.GetString(38214)
                targetSheet.Range(ResourceStrings.StringTable.GetString(17928)).Value = GetLocalizedText(38232)
                targetSheet.Range(ResourceStrings.StringTable.GetString(38240)).Value = ResourceStrings.StringTable.GetString(38248)
                targetSheet.Range(ResourceStrings.StringTable.GetString(17936)).Value = ResourceStrings.StringTable.GetString(38256)
                targetSheet.Range(GetLocalizedText(17944)).Value = GetLocalizedText(38268)
                targetSheet.Range(GetLocalizedText(38280)).Interior.ThemeColor = Excel.XlThemeColor.xlThemeColorAccent4
                targetSheet.Range(GetLocalizedText(38280)).Interior.TintAndShade = 0.3
                ' Group g's summary goes on sheet row 3 + g, and the total line on row 3 +
                ' groupCount + 1. With 4 groups that is rows 4 to 7, with the total on row 8.
                For grp As Integer = 1 To groupCount
                    targetSheet.Range(GetLocalizedText(38294) & CStr(3 + grp)).Value = CStr(grp) & ResourceStrings.StringTable.GetString(38300)
                    targetSheet.Range(ResourceStrings.StringTable.GetString(38306) & CStr(3 + grp)).Formula = ResourceStrings.StringTable.GetString(38312) & CStr(grp) & GetLocalizedText(7412)
                    targetSheet.Range(GetLocalizedText(38342) & CStr(3 + grp)).Formula = ResourceStrings.StringTable.GetString(38348) & CStr(grp) & ResourceStrings.StringTable.GetString(38380)
                    targetSheet.Range(ResourceStrings.StringTable.GetString(38402) & CStr(3 + grp)).Formula = GetLocalizedText(38348) & CStr(grp) & GetLocalizedText(38408)
                Next
                targetSheet.Range(GetLocalizedText(38294) & CStr(3 + groupCount + 1)).Value = GetLocalizedText(38430)
                targetSheet.Range(GetLocalizedText(38306) & CStr(3 + groupCount + 1)).Formula = ResourceStrings.StringTable.GetString(38440) & CStr(3 + groupCount) & GetLocalizedText(7412)
                targetSheet.Range(ResourceStrings.StringTable.GetString(38342) & CStr(3 + groupCount + 1)).Formula = ResourceStrings.StringTable.GetString(38462) & CStr(3 + groupCount) & ResourceStrings.StringTable.GetString(7412)
                targetSheet.Range(GetLocalizedText(38402) & CStr(3 + groupCount + 1)).Formula = GetLocalizedText(38484) & CStr(3 + groupCount) & GetLocalizedText(7412)
                targetSheet.Range(GetLocalizedText(38506) & CStr(3 + groupCount + 1)).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
                targetSheet.Range(GetLocalizedText(38506) & CStr(3 + groupCount + 1)).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter

                '隐藏空列
                If ExcelExport.AddinGlobals.ExcelApp.WorksheetFunction.CountA(targetSheet.Range(GetLocalizedText(38518) & CStr(rowCount + 1))) = 0 Then
                    CallByName(targetSheet.Columns(3), ResourceStrings.StringTable.GetString(38530), CallType.Let, True)
                End If
                If ExcelExport.AddinGlobals.ExcelApp.WorksheetFunction.CountA(targetSheet.Range(GetLocalizedText(38546) & CStr(rowCount + 1))) = 0 Then
                    CallByName(targetSheet.Columns(4), ResourceStrings.StringTable.GetString(38530), CallType.Let, True)
                End If
                If ExcelExport.AddinGlobals.ExcelApp.WorksheetFunction.CountA(targetSheet.Range(GetLocalizedText(38558) & CStr(rowCount + 1))) = 0 Then
                    CallByName(targetSheet.Columns(5), ResourceStrings.StringTable.GetString(38530), CallType.Let, True)
                End If
                If ExcelExport.AddinGlobals.ExcelApp.WorksheetFunction.CountA(targetSheet.Range(GetLocalizedText(38570) & CStr(rowCount + 1))) = 0 Then
                    CallByName(targetSheet.Columns(6), ResourceStrings.StringTable.GetString(38530), CallType.Let, True)
                End If
                If ExcelExport.AddinGlobals.ExcelApp.WorksheetFunction.CountA(targetSheet.Range(GetLocalizedText(38582) & CStr(rowCount + 1))) = 0 Then
                    CallByName(targetSheet.Columns(7), ResourceStrings.StringTable.GetString(38530), CallType.Let, True)
                End If

                ' The average column and the extra rows at 3 + groupCount + 2 and + 3 are written
                ' only under the same two radio-button conditions as the balancing pass.
                If TotalSplitRadio.Checked Then
                    If GetRadioButton4(Me).Checked Then
                        targetSheet.Range(ResourceStrings.StringTable.GetString(17952)).Value = ResourceStrings.StringTable.GetString(38594)
                        targetSheet.Range(GetLocalizedText(17952)).Interior.ThemeColor = Excel.XlThemeColor.xlThemeColorAccent4
                        targetSheet.Range(GetLocalizedText(17952)).Interior.TintAndShade = 0.3
                        For grp As Integer = 1 To groupCount
                            targetSheet.Range(GetLocalizedText(38604) & CStr(3 + grp)).Formula = GetLocalizedText(38610) & CStr(grp) & ResourceStrings.StringTable.GetString(38644)
                        Next
                        targetSheet.Range(ResourceStrings.StringTable.GetString(38604) & CStr(3 + groupCount + 1)).Formula = ResourceStrings.StringTable.GetString(38658) & CStr(3 + groupCount) & ResourceStrings.StringTable.GetString(7412)
                        targetSheet.Range(GetLocalizedText(38604) & CStr(3 + groupCount + 2)).Formula = ResourceStrings.StringTable.GetString(38688) & CStr(3 + groupCount) & GetLocalizedText(38710) & CStr(3 + groupCount) & ResourceStrings.StringTable.GetString(7412)
                        targetSheet.Range(GetLocalizedText(38294) & CStr(3 + groupCount + 2)).Value = ResourceStrings.StringTable.GetString(38734)
                        targetSheet.Range(ResourceStrings.StringTable.GetString(38294) & CStr(3 + groupCount + 3)).Value = GetLocalizedText(38766)
                        targetSheet.Range(ResourceStrings.StringTable.GetString(38832) & CStr(3 + groupCount + 1)).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
                        targetSheet.Range(ResourceStrings.StringTable.GetString(38832) & CStr(3 + groupCount + 2)).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                        targetSheet.Range(ResourceStrings.StringTable.GetString(38844) & CStr(3 + groupCount + 2)).NumberFormatLocal = ResourceStrings.StringTable.GetString(38856)
                    End If
                End If

                targetSheet = Nothing
                ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                resultSheet.Range(GetLocalizedText(38206)).Select()
                ' When TotalCrossCheckBox is checked, the form closes before the final message.
                If TotalCrossCheckBox.Checked Then
                    Me.Close()
                End If
                MsgBox(ResourceStrings.StringTable.GetString(38876), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
            Catch ex As Exception
                ' Any exception ends the run through RestoreApplication and shows the error
                ' message. The cancel branches restore the Excel settings themselves instead.
                ExcelExport.AddinGlobals.RestoreExcelState()
                MsgBox(ex.Message, MsgBoxStyle.Critical, GetLocalizedText(380))
            End Try
        End Sub

    End Class
End Namespace
