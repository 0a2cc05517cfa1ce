Imports Microsoft.Office.Interop
Imports System.Text.RegularExpressions
Imports ExcelExport
Imports SheetExport
Imports Validation

Namespace EXCEL必备工具箱
    Partial Public Class TextExtractForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Applies the pattern in ZZ_regstr to every used cell of the selection in one of three
        ''' modes: extract matches, delete matches, or color the matched characters. Output goes in
        ''' place or into a column offset from each cell.
        ''' </summary>
        Public Sub 正则()
            Dim sht As Excel.Worksheet, rng As Excel.Range
            Dim massrgs As String, RegexOpt As RegexOptions, rege As Regex, M As Match
            Dim nn As Integer, yxhs As Integer, wz As Integer, Ys As Integer
            Dim sbfw As Excel.Range, tqrg As Excel.Range, rngx As Excel.Range
            Dim vl As Object, texts As String, tgr As String, kzt As String
            Dim ls As List(Of String), chcsl As Boolean
            Dim backedUp As Boolean = False
            Try
                If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                    MsgBox(GetLookupItem(434386), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If
                If TypeName(AddinGlobals.ExcelApp.Selection) <> ResourceStrings.StringTable.GetString(8906) Then Exit Sub
                sht = AddinGlobals.ExcelApp.ActiveSheet
                ' Limits the work to used cells, so selecting whole columns does not walk a
                ' million empty rows. The result is Nothing when the selection lies entirely
                ' outside the used range.
                rng = AddinGlobals.ExcelApp.Intersect(AddinGlobals.ExcelApp.Selection, sht.UsedRange)
                If rng Is Nothing Then
                    MsgBox(ResourceStrings.StringTable.GetString(447564), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If
                If sht.ProtectContents Then
                    MsgBox("工作表已保护，无法执行查找替换操作！", MsgBoxStyle.Information, GetLookupItem(380))
                    Exit Sub
                End If
                massrgs = ZZ_regstr.Text
                If massrgs = "" Then
                    MsgBox(GetLookupItem(448052), MsgBoxStyle.Information, GetLookupItem(380))
                    ZZ_regstr.Focus()
                    Exit Sub
                End If
                If ZZ_YC.Checked Then
                    If MsgBox(GetLookupItem(447450), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, ResourceStrings.StringTable.GetString(380)) = MsgBoxResult.No Then Exit Sub
                End If
                ' Assigning Nothing gives RegexOptions.None, so the flags below start from zero.
                RegexOpt = Nothing
                If ignoreCaseCheckBox.Checked Then
                    RegexOpt = RegexOpt Or RegexOptions.IgnoreCase
                End If
                If multiLineCheckBox.Checked Then
                    RegexOpt = RegexOpt Or RegexOptions.Multiline
                End If
                ' An invalid pattern throws here, and the Catch block reports it before any cell
                ' is changed.
                rege = New Regex(massrgs, RegexOpt)
                nn = CInt(GetZzYcnum(Me).Value)
                ' Later checks win, so only one mode is active. If yxhs stays 0, cells are read
                ' but never written.
                yxhs = 0
                If GetZzHq(Me).Checked Then yxhs = 1
                If GetZzQc(Me).Checked Then yxhs = 2
                If GetZzHs(Me).Checked Then yxhs = 3
                wz = 3
                sbfw = Nothing
                tqrg = Nothing
                ls = New List(Of String)
                chcsl = ZZ_YCCF.Checked
                vl = Nothing
                texts = ""
                tgr = ""
                kzt = ""
                If GetZzFgf(Me).Checked Then kzt = GetZzFgfCom(Me).Text
                kzt = kzt.Replace(CStr(GetLookupItem(26246)), CStr(GetLookupItem(7406)))
                kzt = kzt.Replace(ResourceStrings.StringTable.GetString(441584), ResourceStrings.StringTable.GetString(79756))
                ' Clears earlier coloring across the whole used range on every run, in every mode.
                ExcelSheetExporter.ResetFontColor(sht.UsedRange, 0)
                backedUp = True
                AddinGlobals.ExcelApp.ScreenUpdating = False
                For Each rngx In rng
                    ' sbfw holds the output cells already written. Skipping them stops results
                    ' that land inside the selection from being processed again as input.
                    If sbfw IsNot Nothing Then
                        If AddinGlobals.ExcelApp.Intersect(rngx, sbfw) IsNot Nothing Then Continue For
                    End If
                    If EnableRegexCheckBox.Checked Then
                        If Mid(CStr(rngx.Formula), 1, 1) = CStr(GetLookupItem(43628)) Then Continue For
                    End If
                    If yxhs = 3 Then
                        If Mid(CStr(rngx.Formula), 1, 1) = CStr(GetLookupItem(43628)) Then Continue For
                    End If
                    If Not ExcelHelper.IsCellError(rngx.Value) And TypeName(rngx.Value) <> ResourceStrings.StringTable.GetString(92380) Then
                        texts = CStr(rngx.Value)
                        ' Reset for each cell so the previous cell's result does not carry over.
                        tgr = ""
                        ls.Clear()
                        If texts = "" Then Continue For
                        If rege.IsMatch(texts) Then
                            Select Case yxhs
                                Case 1
                                    ls.Clear()
                                    ' In joined mode the separator follows every match and the
                                    ' trailing one is removed below. For example, matches "a" and
                                    ' "b" with "," become "a,b," and then "a,b".
                                    For Each M In rege.Matches(texts)
                                        If chcsl Then
                                            ls.Add(M.Value)
                                        Else
                                            tgr = tgr & M.Value & kzt
                                        End If
                                    Next
                                Case 2
                                    ' If the whole text matches, tgr ends up empty.
                                    tgr = rege.Replace(texts, "")
                                Case 3
                                    Ys = GetZzComYs(Me).SelectedIndex
                                    ' Maps the color list position to an Excel ColorIndex value.
                                    ' Any other index leaves wz as set before.
                                    Select Case Ys
                                        Case 0
                                            wz = 3
                                        Case 1
                                            wz = 5
                                        Case 2
                                            wz = 4
                                        Case 3
                                            wz = 6
                                        Case 4
                                            wz = 7
                                        Case 5
                                            wz = 8
                                        Case 6
                                            wz = 9
                                        Case 7
                                            wz = 19
                                    End Select
                                    ' Match.Index is 0-based but Characters is 1-based. A match at
                                    ' index 2 with length 3 colors Characters(3, 3).
                                    For Each M In rege.Matches(texts)
                                        rngx.Characters(M.Index + 1, M.Length).Font.ColorIndex = wz
                                    Next
                            End Select
                            If tgr <> "" And yxhs = 1 Then
                                ' An empty kzt also passes EndsWith, but then nothing is cut.
                                If tgr.EndsWith(kzt) Then
                                    tgr = Strings.Left(tgr, Len(tgr) - Len(kzt))
                                End If
                            End If
                            If tgr <> "" Then
                                ' Results Excel would read as dates get the prefix so they stay
                                ' text.
                                If IsDate(tgr) Then
                                    tgr = CStr(GetLookupItem(21076)) & tgr
                                End If
                            End If
                            If tgr <> "" Then
                                ' Numeric results get the same prefix under the length and
                                ' leading-character rules below, so Excel keeps them as typed
                                ' instead of reformatting them as numbers.
                                If IsNumeric(tgr) Then
                                    If Len(tgr) > 11 Then
                                        If Not tgr.Contains(ResourceStrings.StringTable.GetString(16858)) Then
                                            tgr = ResourceStrings.StringTable.GetString(21076) & tgr
                                        ElseIf Mid(tgr, 1, 1) = CStr(GetLookupItem(21820)) Then
                                            tgr = ResourceStrings.StringTable.GetString(21076) & tgr
                                        End If
                                    ElseIf Mid(tgr, 1, 1) = CStr(GetLookupItem(21820)) Then
                                        tgr = ResourceStrings.StringTable.GetString(21076) & tgr
                                    End If
                                End If
                            End If
                        End If
                        If yxhs = 1 Or yxhs = 2 Then
                            If GetZzFg(Me).Checked Then
                                If yxhs = 1 And chcsl Then
                                    ' Split results start at the cell itself and spill right,
                                    ' overwriting neighbouring cells one column per match.
                                    rngx.Value = Nothing
                                    If ls.Count > 0 Then
                                        For i As Integer = 0 To ls.Count - 1
                                            vl = ls(i)
                                            If TypeName(vl) = ResourceStrings.StringTable.GetString(10292) Then
                                                If IsNumeric(vl) Then
                                                    If Len(CStr(vl)) > 11 Then
                                                        ' Calls Contains late-bound on the string, the same
                                                        ' test that is applied to tgr above.
                                                        If CallByName(vl, ResourceStrings.StringTable.GetString(448076), CallType.Get, ResourceStrings.StringTable.GetString(16858)) = False Then
                                                            vl = ResourceStrings.StringTable.GetString(21076) & vl
                                                        ElseIf Mid(CStr(vl), 1, 1) = CStr(GetLookupItem(21820)) Then
                                                            vl = ResourceStrings.StringTable.GetString(21076) & vl
                                                        End If
                                                    ElseIf Mid(CStr(vl), 1, 1) = CStr(GetLookupItem(21820)) Then
                                                        vl = ResourceStrings.StringTable.GetString(21076) & vl
                                                    End If
                                                End If
                                            End If
                                            rngx.Offset(0, i).Value = vl
                                        Next
                                    End If
                                Else
                                    If yxhs = 1 Or rege.IsMatch(texts) Then rngx.Value = tgr
                                End If
                            Else
                                ' nn comes from the column-offset control. The target cell is
                                ' recorded in sbfw so the loop skips it if it lies inside the
                                ' selection.
                                tqrg = rngx.Offset(0, nn)
                                If sbfw IsNot Nothing Then
                                    sbfw = AddinGlobals.ExcelApp.Union(sbfw, tqrg)
                                Else
                                    sbfw = tqrg
                                End If
                                If yxhs = 1 And chcsl And ls.Count > 1 Then sbfw = AddinGlobals.ExcelApp.Union(sbfw, tqrg.Resize(1, ls.Count))
                                If yxhs = 1 And chcsl Then
                                    tqrg.Value = Nothing
                                    If ls.Count > 0 Then
                                        For j As Integer = 0 To ls.Count - 1
                                            vl = ls(j)
                                            If TypeName(vl) = ResourceStrings.StringTable.GetString(10292) Then
                                                If IsNumeric(vl) Then
                                                    If Len(CStr(vl)) > 11 Then
                                                        If CallByName(vl, ResourceStrings.StringTable.GetString(448076), CallType.Get, GetLookupItem(16858)) = False Then
                                                            vl = ResourceStrings.StringTable.GetString(21076) & vl
                                                        ElseIf Mid(CStr(vl), 1, 1) = CStr(GetLookupItem(21820)) Then
                                                            vl = ResourceStrings.StringTable.GetString(21076) & vl
                                                        End If
                                                    ElseIf Mid(CStr(vl), 1, 1) = CStr(GetLookupItem(21820)) Then
                                                        vl = ResourceStrings.StringTable.GetString(21076) & vl
                                                    End If
                                                End If
                                            End If
                                            tqrg.Offset(0, j).Value = vl
                                        Next
                                    End If
                                Else
                                    tqrg.Value = tgr
                                End If
                            End If
                        End If
                    End If
                Next
                ' Restores screen updating, which was turned off before the loop.
                AddinGlobals.ExcelApp.ScreenUpdating = True
                OpenFile(ResourceStrings.StringTable.GetString(448096))
            Catch ex As Exception
                If backedUp Then OpenFile(ResourceStrings.StringTable.GetString(448096))
                AddinGlobals.ReportError()
            End Try
        End Sub

    End Class
End Namespace
