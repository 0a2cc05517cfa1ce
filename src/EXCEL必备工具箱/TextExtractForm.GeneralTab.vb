Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class TextExtractForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Runs one of two passes over the selection: the cleaning pass when FormatRadio3 is
        ''' checked, otherwise the per-mode transform pass. Results go in place or one column to the
        ''' right.
        ''' </summary>
        Public Sub 常规()
            Dim cellText As String
            Dim cleanText As String
            Dim keepEnds As Boolean
            Dim mode As String
            Dim rng As Excel.Range = Nothing
            Dim sep As String
            Dim writeArray As Boolean
            Dim customText As String
            Dim wks As Excel.Worksheet
            Dim cellCount As Long
            Dim oldCalc As Integer
            Dim cell As Excel.Range
            Dim cellValue As Object
            Dim part As String
            Dim k As Integer
            Dim textCell As Excel.Range
            Dim i As Integer
            Dim parts As String()
            Dim defaultSep As String
            Dim ch As String
            Dim backedUp As Boolean = False

            Try
                cellText = ""
                ch = ""
                cleanText = ""
                keepEnds = GetCgFs1(Me).Checked
                mode = ""
                rng = Nothing
                sep = ""
                If FgfCheck.Checked Then
                    sep = GetCgComFgf(Me).Text
                End If
                ' Separator substitutions happen before the comparison with defaultSep, so a
                ' separator that becomes defaultSep here also takes the split branch.
                sep = sep.Replace(ResourceStrings.StringTable.GetString(26246), ResourceStrings.StringTable.GetString(7406))
                sep = sep.Replace(CStr(GetLookupItem(441584)), ResourceStrings.StringTable.GetString(79756))
                defaultSep = CStr(GetLookupItem(447394))
                ' Jg3Radio forces the split branch by making sep equal defaultSep.
                If Jg3Radio.Checked Then
                    sep = defaultSep
                End If
                writeArray = WbgsCheck.Checked

                ' The checks run in order, so the last checked option sets mode. If none is
                ' checked, mode stays empty.
                If DxRadio1.Checked Then
                    mode = ResourceStrings.StringTable.GetString(70350)
                End If
                If GetCgDx2(Me).Checked Then
                    mode = CStr(GetLookupItem(441468))
                End If
                If DxRadio3.Checked Then
                    mode = CStr(GetLookupItem(441438))
                End If
                If GetCgDx4(Me).Checked Then
                    mode = ResourceStrings.StringTable.GetString(441360)
                End If
                If Dx5Radio.Checked Then
                    mode = ResourceStrings.StringTable.GetString(447276)
                End If
                If DxRadio6.Checked Then
                    mode = ResourceStrings.StringTable.GetString(447290)
                End If
                If GetCgDx7(Me).Checked Then
                    mode = ResourceStrings.StringTable.GetString(51948)
                End If

                customText = ""
                If DxRadio7.Checked Then
                    If SzCheck.Checked Then
                        customText = CG_SZ_text.Text
                    End If
                End If

                If TypeName(ExcelExport.AddinGlobals.ExcelApp.Selection) <> ResourceStrings.StringTable.GetString(8906) Then
                    MsgBox(ResourceStrings.StringTable.GetString(127366), vbInformation, GetLookupItem(380))
                    Exit Sub
                End If

                rng = Validation.ExcelHelper.GetSelectedRange(True)
                If rng Is Nothing Then
                    MsgBox(GetLookupItem(102532), vbInformation, GetLookupItem(380))
                    Exit Sub
                End If

                wks = CType(rng.Parent, Excel.Worksheet)
                If Validation.ExcelHelper.IsSheetLocked(wks, False) Then
                    MsgBox(GetLookupItem(447412), vbInformation, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If

                cellCount = Validation.ExcelHelper.CountCells(rng)
                If cellCount > 10000 Then
                    If MsgBox(String.Format(ResourceStrings.StringTable.GetString(127412), cellCount), vbYesNo + vbQuestion, GetLookupItem(380)) = vbNo Then
                        Exit Sub
                    End If
                End If

                If ModeRadio2.Checked Then
                    If MsgBox(GetLookupItem(447450), vbYesNo + vbQuestion, GetLookupItem(380)) = vbNo Then
                        Exit Sub
                    End If
                End If

                oldCalc = GetCalculation(ExcelExport.AddinGlobals.ExcelApp)
                ExcelExport.AddinGlobals.ExcelApp.Calculation = Excel.XlCalculation.xlCalculationManual
                ' Writing in place touches only rng. The other output modes write to columns right
                ' of rng, so the undo snapshot covers the whole used range.
                If ModeRadio1.Checked Then
                    SheetExport.ExcelSheetExporter.SaveUndo(rng, 0)
                Else
                    SheetExport.ExcelSheetExporter.SaveUndo(wks.UsedRange, 0)
                End If
                backedUp = True
                ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = False

                If Not FormatRadio3.Checked Then
                    For Each cell In rng
                        ' The mode matching this lookup value is handled inline below. Every other
                        ' mode goes to 字符处理.
                        If mode <> CStr(GetLookupItem(441360)) Then
                            cellText = 字符处理(cell, mode, keepEnds, sep, customText)
                        Else
                            cellText = ""
                            cellValue = cell.Value
                            If cellValue IsNot Nothing Then
                                If Not Validation.ExcelHelper.IsErrorValue(cellValue) Then
                                    cellText = CStr(cellValue)
                                    ' With keepEnds, "abcde" becomes "ae" and "a" becomes "aa".
                                    ' Without it, "abcde" becomes "bcd", "ab" becomes "b" and "a"
                                    ' becomes "".
                                    If Len(cellText) > 0 Then
                                        If keepEnds Then
                                            cellText = Strings.Left(cellText, 1) & Strings.Right(cellText, 1)
                                        Else
                                            cellText = Strings.Right(cellText, Len(cellText) - 1)
                                            If Len(cellText) > 1 Then
                                                cellText = Strings.Left(cellText, Len(cellText) - 1)
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If

                        If ModeRadio1.Checked Then
                            cell.Value = cellText
                        ElseIf sep = defaultSep Then
                            ' An empty result writes nothing in split mode, so cells to the right
                            ' keep their contents.
                            If cellText <> "" Then
                                parts = Validation.ExcelHelper.SplitByDelimiter(cellText, defaultSep)
                                If writeArray Then
                                    ' The parts are written as one array across parts.Count cells,
                                    ' without the text prefix applied in the loop below.
                                    cell.Offset(0, 1).Resize(1, parts.Count()).Value = parts
                                Else
                                    part = ""
                                    ' Part k goes k columns to the right. For example, three parts
                                    ' fill Offset 1 to 3 and overwrite whatever is there.
                                    For k = 1 To parts.Length
                                        part = parts(k - 1)
                                        ' Numeric-looking parts that match these rules get a
                                        ' prefix so they are written as text rather than as
                                        ' numbers.
                                        If IsNumeric(part) Then
                                            If Len(part) > 11 AndAlso Not part Like ResourceStrings.StringTable.GetString(16858) Then
                                                part = CStr(GetLookupItem(21076)) & part
                                            ElseIf part Like CStr(GetLookupItem(21820)) Then
                                                part = CStr(GetLookupItem(21076)) & part
                                            End If
                                        End If
                                        If part Like ResourceStrings.StringTable.GetString(50872) Then
                                            If Len(part) > 1 Then
                                                If IsNumeric(Strings.Right(part, Len(part) - 1)) Then
                                                    part = CStr(GetLookupItem(21076)) & part
                                                End If
                                            End If
                                        End If
                                        cell.Offset(0, k).Value = part
                                    Next
                                End If
                            End If
                        Else
                            cell.Offset(0, 1).Value = cellText
                        End If
                    Next
                End If

                ' Steps run in a fixed order: trim, remove the blank string, then filter
                ' non-printing characters one at a time. The blank-string rule runs last and
                ' overrides the others.
                If FormatRadio3.Checked Then
                    For Each textCell In rng
                        cellText = ""
                        If textCell IsNot Nothing Then
                            cellText = CStr(textCell.Value)
                            If SwCheck.Checked Then
                                cellText = Trim(cellText)
                            End If
                            If GetCgCAllBlank(Me).Checked Then
                                If cellText IsNot Nothing Then
                                    cellText = cellText.Replace(ResourceStrings.StringTable.GetString(7406), "")
                                End If
                            End If
                            If CG_notPrintChar.Checked Then
                                cleanText = ""
                                For i = 1 To Len(cellText)
                                    ch = Mid(cellText, i, 1)
                                    cleanText = cleanText & FilterCharacter(ch)
                                Next
                                cellText = cleanText
                            End If
                            ' Only the cell's original value is tested here, not the cleaned text.
                            ' When it is an empty value of the matching type, Nothing is written
                            ' and the cell is cleared.
                            If CG_ChkBlankStr.Checked Then
                                If TypeName(textCell.Value) = CStr(GetLookupItem(10292)) Then
                                    If textCell.Value = "" Then
                                        cellText = Nothing
                                    End If
                                End If
                            End If
                            If ModeRadio1.Checked Then
                                textCell.Value = cellText
                            Else
                                textCell.Offset(0, 1).Value = cellText
                            End If
                        End If
                    Next
                End If

                ExcelExport.AddinGlobals.ExcelApp.Calculation = oldCalc
                ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                OpenFile(GetLookupItem(447538))
            Catch ex As Exception
                If backedUp Then OpenFile(GetLookupItem(447538))
                ExcelExport.AddinGlobals.RestoreExcelState()
                MsgBox(ex.Message, vbCritical, GetLookupItem(380))
            End Try
        End Sub

    End Class
End Namespace
