Imports Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class SheetRenameForm
        Inherits Form

        ''' <summary>
        ''' Returns a report of sheets that could not be renamed, or "" when there are none.
        ''' IsModify is set True once any sheet name is written.
        ''' </summary>
        Private Function 改名(ByRef WB As Workbook, ByVal FW As String, ByRef RangeStr() As String, ByRef IsModify As Boolean, ByRef DZBdic As Dictionary(Of String, String), ByRef ModifyCount As Integer) As String
            Dim OldNames() As String = Nothing
            Dim Counter As Integer = 0
            改名 = ""
            Dim CellValue As Object = Nothing
            Dim SelectedCount As Integer = 0
            Dim IsMatch As Boolean = False
            Dim UseContains As Boolean = GetMainHeader(Me).Checked
            Dim NewNames() As String
            Dim TempNames() As String
            Dim Selected() As Boolean
            Dim IndexList() As String
            Dim IsSelected As Boolean
            Dim SheetCount, i, j, StartNumber, RandomNumber, CutLength As Integer
            Dim NameText, FindText, ReplaceText, Rest, Head As String
            Try
                With WB
                    SheetCount = .Sheets.Count
                    ' Arrays are sized SheetCount + 1 and used from index 1, so the index matches
                    ' Sheets(i). Element 0 stays unused.
                    ReDim OldNames(SheetCount)
                    ReDim TempNames(SheetCount)
                    ReDim NewNames(SheetCount)
                    ReDim Selected(SheetCount)
                    IndexList = Nothing
                    If FW = ResourceStrings.StringTable.GetString(10634) Then
                        IndexList = ExpandIndexList(XHtext.Text).Split(","c)
                    End If
                    IsSelected = False
                    For i = 1 To SheetCount
                        OldNames(i) = CStr(CallByName(.Sheets(i), ResourceStrings.StringTable.GetString(8238), CallType.Get))
                        ' A sheet with this exact old name is never renamed, whatever scope is
                        ' chosen.
                        If OldNames(i) = ResourceStrings.StringTable.GetString(604950) Then
                            Selected(i) = False
                        Else
                            Selected(i) = True
                        End If
                        If FW = CStr(GetResourceString(10744)) Then
                            ' In this scope only sheets that are not xlSheetVisible stay selected.
                            If CallByName(.Sheets(i), ResourceStrings.StringTable.GetString(133964), CallType.Get) = XlSheetVisibility.xlSheetVisible Then
                                Selected(i) = False
                            End If
                        End If
                        If FW = CStr(GetResourceString(10930)) Then
                            IsSelected = False
                            ' The loop leaves _worksheet set, and the cell-range mode below reuses
                            ' it. That mode falls back to the active sheet only when it is
                            ' Nothing.
                            For Each _worksheet In ExcelExport.AddinGlobals.ExcelApp.ActiveWindow.SelectedSheets
                                If _worksheet.Name = OldNames(i) Then
                                    IsSelected = True
                                    Exit For
                                End If
                            Next
                            If Not IsSelected Then
                                Selected(i) = False
                            End If
                        End If
                        If FW = CStr(GetResourceString(10948)) Then
                            If ThirdNumeric.Value <> i Then
                                Selected(i) = False
                            End If
                        End If
                        If FW = ResourceStrings.StringTable.GetString(10670) Then
                            IsMatch = False
                            If Not UseContains Then
                                If OldNames(i) = GetSheetNameText(Me).Text Then
                                    IsMatch = True
                                End If
                            End If
                            If UseContains Then
                                If InStr(OldNames(i), GetSheetNameText(Me).Text, CompareMethod.Binary) > 0 Then
                                    IsMatch = True
                                End If
                            End If
                            If Not IsMatch Then
                                Selected(i) = False
                            End If
                        End If
                        If FW = ResourceStrings.StringTable.GetString(10634) Then
                            ' Indexes are compared as text against the expanded list, e.g. sheet 3
                            ' is kept when the list contains "3".
                            If Not IndexList.Contains(CStr(i)) Then
                                Selected(i) = False
                            End If
                        End If
                        If Selected(i) Then
                            SelectedCount += 1
                        End If
                    Next

                    ' The selected tab chooses how new names are built. Scope filtering above has
                    ' already decided which sheets take part.
                    Select Case TabControl1.SelectedIndex
                        Case 0
                            For i = 1 To SheetCount
                                If Selected(i) Then
                                    If GetApplyCheck(Me).Checked Then
                                        NameText = NameTextBox.Text
                                    Else
                                        NameText = ""
                                    End If
                                    StartNumber = CInt(GetSearchBox(Me).Value)
                                    Counter += 1
                                    If ActiveRadio.Checked Then
                                        If ExtraRadio.Checked Then
                                            ' Counter counts selected sheets in workbook order.
                                            ' With start 5, the third selected sheet gets 7.
                                            NewNames(i) = NameText & CStr(Counter + StartNumber - 1)
                                        End If
                                        If ModeRadio.Checked Then
                                            NewNames(i) = CStr(Counter + StartNumber - 1) & NameText
                                        End If
                                    End If
                                    If ActionRadio.Checked Then
                                        If ExtraRadio.Checked Then
                                            ' Descending numbering: with 4 selected sheets and
                                            ' start 1, the first gets 4 and the last gets 1.
                                            NewNames(i) = NameText & CStr(StartNumber + SelectedCount - Counter)
                                        End If
                                        If GetSourceBox(Me).Checked Then
                                            NewNames(i) = CStr(StartNumber + SelectedCount - Counter) & NameText
                                        End If
                                    End If
                                End If
                            Next
                        Case 1
                            NameText = Trim(InputTextBox.Text)
                            If FirstOptionRadio.Checked Then
                                For i = 1 To SheetCount
                                    If Selected(i) Then
                                        ' Reads the cell at the typed address on each sheet. An
                                        ' empty cell, or an Excel error value (IsErrorValue), leaves
                                        ' NewNames(i) as Nothing, which compares equal to "". The
                                        ' old name is then kept.
                                        CellValue = CType(CallByName(.Sheets(i), ResourceStrings.StringTable.GetString(8906), CallType.Get, NameText), Range).Value
                                        If CellValue IsNot Nothing Then
                                            If Not ExcelHelper.IsErrorValue(CellValue) Then
                                                NewNames(i) = CStr(CellValue)
                                            End If
                                        End If
                                        If NewNames(i) = "" Then
                                            NewNames(i) = OldNames(i)
                                        End If
                                    End If
                                Next
                            End If
                            If GetRadioAllSheets(Me).Checked Then
                                If _worksheet Is Nothing Then
                                    _worksheet = CType(.ActiveSheet, Worksheet)
                                End If
                                Dim TargetRange As Range = _worksheet.Range(NameText)
                                For i = 1 To SheetCount
                                    If Selected(i) Then
                                        ' RangeStr is indexed by sheet position. Sheets past its
                                        ' upper bound, or with an empty entry, keep their old
                                        ' names.
                                        If i > UBound(RangeStr) Then
                                            NewNames(i) = OldNames(i)
                                        ElseIf RangeStr(i) <> "" Then
                                            NewNames(i) = RangeStr(i)
                                        Else
                                            NewNames(i) = OldNames(i)
                                        End If
                                    End If
                                Next
                            End If
                        Case 2
                            For i = 1 To SheetCount
                                If Selected(i) Then
                                    If GetSelectionLabel(Me).Checked Then
                                        NewNames(i) = GetColumnBox(Me).Text & OldNames(i)
                                    End If
                                    If GetResultPanel(Me).Checked Then
                                        NewNames(i) = OldNames(i) & OutputTextBox.Text
                                    End If
                                End If
                            Next
                        Case 3
                            CutLength = CInt(GetDescriptionBox(Me).Value)
                            For i = 1 To SheetCount
                                If Selected(i) Then
                                    NameText = OldNames(i)
                                    If DataRadio.Checked Then
                                        ' Cuts CutLength characters from the left, e.g. "Sheet12"
                                        ' with 5 gives "12". A cut equal to or longer than the
                                        ' name gives "", which is later reported as empty.
                                        If CutLength <= Len(NameText) Then
                                            NewNames(i) = Strings.Right(NameText, Len(NameText) - CutLength)
                                        Else
                                            NewNames(i) = ""
                                        End If
                                    End If
                                    If ReportRadio.Checked Then
                                        If CutLength <= Len(NameText) Then
                                            ' Same as above, but characters are cut from the
                                            ' right, e.g. "Sheet12" with 2 gives "Sheet".
                                            NewNames(i) = Strings.Left(NameText, Len(NameText) - CutLength)
                                        Else
                                            NewNames(i) = ""
                                        End If
                                    End If
                                End If
                            Next
                        Case 4
                            FindText = FormulaTextBox.Text
                            ReplaceText = ValueTextBox.Text
                            For i = 1 To SheetCount
                                If Selected(i) Then
                                    NameText = ""
                                    Rest = OldNames(i)
                                    If Not TopCheck.Checked Then
                                        ' Upper-casing both strings makes the search
                                        ' case-insensitive while the original casing of the
                                        ' unmatched text is kept.
                                        j = InStr(UCase(Rest), UCase(FindText), CompareMethod.Binary)
                                        If j = 0 Or FindText = "" Then
                                            NameText = Rest
                                        Else
                                            ' Each pass replaces the leftmost match and continues
                                            ' in the text after it, so inserted text is never
                                            ' searched again. Example: "Data_data", find "DATA",
                                            ' replace "X" gives "X_X".
                                            Do While j > 0
                                                Head = Strings.Left(Rest, j - 1)
                                                Rest = Strings.Right(Rest, Len(Rest) - j - Len(FindText) + 1)
                                                NameText = NameText & Head & ReplaceText
                                                j = InStr(UCase(Rest), UCase(FindText), CompareMethod.Binary)
                                            Loop
                                            NameText = NameText & Rest
                                        End If
                                        NewNames(i) = NameText
                                    End If
                                    If TopCheck.Checked Then
                                        NewNames(i) = CStr(ComputeResult(Rest, FindText, ReplaceText))
                                    End If
                                End If
                            Next
                        Case 5
                            For i = 1 To SheetCount
                                If Selected(i) Then
                                    Rest = OldNames(i)
                                    ' The mapping key must equal the old name exactly. Unmapped
                                    ' sheets keep their names.
                                    If DZBdic.Keys.Contains(Rest) Then
                                        NewNames(i) = DZBdic(Rest)
                                    Else
                                        NewNames(i) = Rest
                                    End If
                                End If
                            Next
                    End Select

                    If Check1.Checked Then
                        For i = 1 To SheetCount
                            If Selected(i) Then
                                NameText = NewNames(i)
                                For j = 1 To Len(NameText)
                                    ' For bounds are evaluated once, so the loop runs over the
                                    ' length the name had before any replacement. Each character
                                    ' found in the forbidden set is replaced by the replacement
                                    ' string.
                                    If InStr(CStr(GetResourceString(605000)), Strings.Right(Strings.Left(NameText, j), 1), CompareMethod.Binary) > 0 Then
                                        NameText = Strings.Left(NameText, j - 1) & CStr(GetResourceString(26536)) & Strings.Right(NameText, Len(NameText) - j)
                                    End If
                                Next
                                NewNames(i) = NameText
                            End If
                        Next
                    End If

                    ' Checks run in a fixed order: reserved old name, length, empty, forbidden
                    ' characters, duplicate. Each failure appends a line to the report and
                    ' deselects the sheet, so it is not renamed.
                    For i = 1 To SheetCount
                        If OldNames(i) = ResourceStrings.StringTable.GetString(604950) Then
                            改名 = 改名 & ResourceStrings.StringTable.GetString(605032)
                            Selected(i) = False
                        ElseIf Selected(i) Then
                            NameText = NewNames(i)
                            ' 31 characters is the longest worksheet name Excel accepts.
                            If Len(NewNames(i)) > 31 Then
                                改名 = 改名 & ResourceStrings.StringTable.GetString(13256) & CStr(i) & ResourceStrings.StringTable.GetString(605136) & OldNames(i) & ResourceStrings.StringTable.GetString(605162) & NewNames(i) & CStr(GetResourceString(605182))
                                Selected(i) = False
                            ElseIf NewNames(i) = "" Then
                                改名 = 改名 & CStr(GetResourceString(13256)) & CStr(i) & ResourceStrings.StringTable.GetString(605242) & OldNames(i) & CStr(GetResourceString(605286))
                                Selected(i) = False
                            ElseIf InStr(NameText, ResourceStrings.StringTable.GetString(8970), CompareMethod.Binary) > 0 Or InStr(NameText, CStr(GetResourceString(56172)), CompareMethod.Binary) > 0 Or InStr(NameText, ResourceStrings.StringTable.GetString(94946), CompareMethod.Binary) > 0 Or InStr(NameText, ResourceStrings.StringTable.GetString(400), CompareMethod.Binary) > 0 Or InStr(NameText, CStr(GetResourceString(12594)), CompareMethod.Binary) > 0 Or InStr(NameText, CStr(GetResourceString(26826)), CompareMethod.Binary) > 0 Or InStr(NameText, ResourceStrings.StringTable.GetString(5794), CompareMethod.Binary) > 0 Or InStr(NameText, ResourceStrings.StringTable.GetString(43570), CompareMethod.Binary) > 0 Or InStr(NameText, ResourceStrings.StringTable.GetString(21486), CompareMethod.Binary) > 0 Then
                                改名 = 改名 & ResourceStrings.StringTable.GetString(13256) & CStr(i) & CStr(GetResourceString(605314)) & OldNames(i) & CStr(GetResourceString(605162)) & NewNames(i) & ResourceStrings.StringTable.GetString(605286)
                                Selected(i) = False
                            Else
                                ' Only the first clash per sheet is reported. The other sheet j is
                                ' dropped, and sheet i keeps its new name, unless j would still
                                ' clash with its old name; then sheet i is dropped instead.
                                For j = 1 To SheetCount
                                    If j <> i Then
                                        Dim OtherName As String = If(Selected(j), NewNames(j), OldNames(j))
                                        If StrComp(OtherName, NameText, CompareMethod.Text) = 0 Then
                                            改名 = 改名 & CStr(GetResourceString(13256)) & CStr(j) & ResourceStrings.StringTable.GetString(605384) & OldNames(j) & ResourceStrings.StringTable.GetString(605412) & OtherName & CStr(GetResourceString(605430)) & CStr(i) & CStr(GetResourceString(605440)) & NewNames(i) & CStr(GetResourceString(605468))
                                            If Selected(j) AndAlso StrComp(OldNames(j), NameText, CompareMethod.Text) <> 0 Then
                                                Selected(j) = False
                                            Else
                                                Selected(i) = False
                                            End If
                                            Exit For
                                        End If
                                    End If
                                Next
                            End If
                        End If
                    Next

                    ' Names are changed in two passes. First every changing sheet gets a temporary
                    ' name, then each gets its final name. This lets two sheets swap names without
                    ' either rename colliding with a name still in use. Rnd() lies in [0, 1), so
                    ' RandomNumber is 1 to 1000.
                    RandomNumber = CInt(Int(1000 * Rnd() + 1))
                    For i = 1 To SheetCount
                        If Selected(i) Then
                            ' Sheets whose name does not change are skipped, so they are not
                            ' counted in ModifyCount.
                            If NewNames(i) <> "" Then
                                If OldNames(i) <> NewNames(i) Then
                                    ' The sheet index at the end keeps temporary names distinct
                                    ' within one run, e.g. random 417 gives prefix & "4173" for
                                    ' sheet 3.
                                    TempNames(i) = CStr(GetResourceString(605530)) & CStr(RandomNumber) & CStr(i)
                                    CallByName(.Sheets(i), ResourceStrings.StringTable.GetString(8238), CallType.Let, TempNames(i))
                                    IsModify = True
                                End If
                            End If
                        End If
                    Next
                    For i = 1 To SheetCount
                        If Selected(i) Then
                            If NewNames(i) <> "" Then
                                If OldNames(i) <> NewNames(i) Then
                                    CallByName(.Sheets(i), ResourceStrings.StringTable.GetString(8238), CallType.Let, NewNames(i))
                                    IsModify = True
                                    ' ModifyCount is only added to here, never reset, so it holds
                                    ' the caller's running total.
                                    ModifyCount += 1
                                End If
                            End If
                        End If
                    Next
                End With
            Catch ex As Exception
                For i = 1 To SheetCount
                    ' On failure, any sheet whose name still begins with the temporary prefix gets
                    ' its old name back. Sheets already given their final name keep it.
                    If Strings.Left(CStr(CallByName(WB.Sheets(i), CStr(GetResourceString(8238)), CallType.Get)), 6) = ResourceStrings.StringTable.GetString(605530) Then
                        CallByName(WB.Sheets(i), CStr(GetResourceString(8238)), CallType.Let, OldNames(i))
                    End If
                Next
                ExcelExport.AddinGlobals.ReportError()
            End Try

            If 改名 <> "" Then
                改名 = CStr(ResourceStrings.StringTable.GetString(605546) & WB.Name & CStr(GetResourceString(605554)) & IIf(WB.Path <> "", CStr(GetResourceString(604790)) & WB.Path & ResourceStrings.StringTable.GetString(7412), "") & ResourceStrings.StringTable.GetString(28186) & GetResourceString(28186) & 改名 & GetResourceString(28186) & ResourceStrings.StringTable.GetString(28186))
            End If
        End Function
    End Class
End Namespace
