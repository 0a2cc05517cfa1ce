Imports Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class TextExtractForm
        Inherits Form

        Public Sub 多种定界符()
            Dim sheet2 As Worksheet
            Dim flag_ As Boolean
            Dim arr As List(Of String)
            Dim cusheng4 As String
            Dim lie1 As Integer
            Dim tiaoshu As Long
            Dim t As Range
            Dim LieDY() As String
            Dim colCount As Integer
            Dim values() As Object
            Dim RangeX As Range
            Dim i As Integer
            Dim ii As Integer
            Dim backedUp As Boolean = False

            Try
                If ExcelExport.AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                    MsgBox(GetLookupItem(434386), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If

                If TypeName(ExcelExport.AddinGlobals.ExcelApp.Selection) <> ResourceStrings.StringTable.GetString(8906) Then
                    Exit Sub
                End If

                sheet2 = ExcelExport.AddinGlobals.ExcelApp.ActiveSheet
                ' Intersecting with UsedRange keeps a whole-column selection from walking the
                ' entire sheet. The result is Nothing when the two do not overlap.
                RangeX = ExcelExport.AddinGlobals.ExcelApp.Intersect(ExcelExport.AddinGlobals.ExcelApp.Selection, sheet2.UsedRange)
                If RangeX Is Nothing Then
                    MsgBox(GetLookupItem(447808), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If

                If sheet2.ProtectContents Then
                    MsgBox(GetLookupItem(447608), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If

                ' Only one column is allowed, because its pieces spill into the columns to its
                ' right.
                If RangeX.Columns.Count > 1 Then
                    MsgBox(ResourceStrings.StringTable.GetString(447846), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If

                flag_ = DelimiterCheckBox.Checked

                arr = New List(Of String)
                If DelimiterText1.Text <> "" Then
                    arr.Add(DelimiterText1.Text)
                End If
                If DelimiterText2.Text <> "" Then
                    arr.Add(DelimiterText2.Text)
                End If
                If DelimiterText3.Text <> "" Then
                    arr.Add(DelimiterText3.Text)
                End If
                If DelimiterText4.Text <> "" Then
                    arr.Add(DelimiterText4.Text)
                End If
                If DelimiterText5.Text <> "" Then
                    arr.Add(DelimiterText5.Text)
                End If
                If DelimiterText6.Text <> "" Then
                    arr.Add(DelimiterText6.Text)
                End If

                cusheng4 = DelimiterCombo1.Text
                If cusheng4 = CStr(GetLookupItem(127940)) Then
                    cusheng4 = ResourceStrings.StringTable.GetString(79756)
                End If
                If cusheng4 = ResourceStrings.StringTable.GetString(444856) Then
                    cusheng4 = CStr(GetLookupItem(146028))
                End If
                If cusheng4 = ResourceStrings.StringTable.GetString(26246) Then
                    cusheng4 = CStr(GetLookupItem(7406))
                End If
                If cusheng4 = ResourceStrings.StringTable.GetString(347986) Then
                    cusheng4 = CStr(GetLookupItem(119962))
                End If
                ' A combo choice that maps to an empty string adds no delimiter.
                If cusheng4 <> "" Then
                    arr.Add(cusheng4)
                End If

                ' At least one delimiter is required, since arr(0) is used as the split string.
                If arr.Count < 1 Then
                    MsgBox(ResourceStrings.StringTable.GetString(447876), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If

                Me.Hide()
                ' The form stays hidden while the confirmation is open. It is shown again whatever
                ' the answer.
                If MsgBox(CStr(GetLookupItem(447912)) & RangeX.Column & ResourceStrings.StringTable.GetString(447922), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, GetLookupItem(380)) <> MsgBoxResult.Yes Then
                    Me.Show()
                    Exit Sub
                End If
                Me.Show()

                ' This is the number of columns to the right of the selected column. Pieces beyond
                ' it are dropped by the cap below.
                lie1 = sheet2.Columns.Count - RangeX.Column
                ' The used range is saved before any cell is changed, so the split can be undone.
                SheetExport.ExcelSheetExporter.SaveForUndo(sheet2.UsedRange, 0)
                backedUp = True

                ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = False

                tiaoshu = 0
                For Each t In RangeX
                    ' When the checkbox is ticked, cells whose formula starts with this marker are
                    ' left unsplit and uncounted.
                    If flag_ AndAlso Mid(CStr(t.Formula), 1, 1) = ResourceStrings.StringTable.GetString(43628) Then
                        Continue For
                    End If

                    cusheng4 = CStr(Validation.ExcelHelper.ReadCellValue(t.Value, False, False))
                    If cusheng4 <> "" Then
                        ' Every other delimiter is folded into arr(0) so one Split handles them
                        ' all. With "," first and ";" second, "a;b,c" becomes "a,b,c" and then
                        ' three pieces.
                        For ii = 1 To arr.Count - 1
                            cusheng4 = cusheng4.Replace(arr(ii), arr(0))
                        Next

                        LieDY = Split(cusheng4, arr(0))
                        If LieDY IsNot Nothing Then
                            colCount = CInt(IIf(LieDY.Count > lie1, lie1, LieDY.Count))
                            ReDim values(colCount - 1)
                            For i = 0 To colCount - 1
                                If IsNumeric(LieDY(i)) Then
                                    ' Numeric pieces longer than 11 characters get the prefix so
                                    ' Excel keeps them as text. Shorter ones get it only when they
                                    ' start with the marker.
                                    If Len(LieDY(i)) <= 11 OrElse LieDY(i).Contains(CStr(GetLookupItem(16858))) Then
                                        If Mid(LieDY(i), 1, 1) = ResourceStrings.StringTable.GetString(21820) Then
                                            values(i) = ResourceStrings.StringTable.GetString(21076) & LieDY(i)
                                        Else
                                            values(i) = LieDY(i)
                                        End If
                                    Else
                                        values(i) = ResourceStrings.StringTable.GetString(21076) & LieDY(i)
                                    End If
                                Else
                                    values(i) = LieDY(i)
                                End If
                            Next

                            ' This counts cells split, not pieces written.
                            tiaoshu += 1
                            ' Pieces are written starting one column to the right, so the source
                            ' cell itself keeps its text.
                            If colCount > 0 Then t.Offset(0, 1).Resize(1, colCount).Value = values
                        End If
                    End If
                Next

                ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                OpenFile(GetLookupItem(447978))

                ' No summary appears when nothing was split.
                If tiaoshu > 0 Then
                    If GetChkCloseForm(Me).Checked Then
                        Me.Close()
                    End If
                    MsgBox(String.Format(CStr(GetLookupItem(448006)), tiaoshu), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                End If
            Catch ex As Exception
                ' On an error after the backup, the undo step is still registered so partly
                ' written cells can be restored.
                If backedUp Then OpenFile(GetLookupItem(447978))
                AddinGlobals.RestoreExcelState()
                MsgBox(ex.Message, MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(380))
            End Try
        End Sub

    End Class
End Namespace
