Imports Microsoft.Office.Interop

Namespace EXCEL必备工具箱
    Partial Public Class TextExtractForm
        Inherits System.Windows.Forms.Form

        Public Sub 字体颜色()
            Dim backedUp As Boolean = False
            Try
                If ExcelExport.AddinGlobals.ExcelApp.Workbooks.Count = 0 Then Exit Sub
                Dim sht As Excel.Worksheet = ExcelExport.AddinGlobals.ExcelApp.ActiveSheet
                If GetProtectContents(sht) Then
                    MsgBox(GetLookupItem(448118), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If
                Dim cel As Excel.Range
                If TypeName(ExcelExport.AddinGlobals.ExcelApp.Selection) = ResourceStrings.StringTable.GetString(8906) Then
                    cel = ExcelExport.AddinGlobals.ExcelApp.Selection
                    If cel Is Nothing Then Exit Sub
                Else
                    MsgBox(ResourceStrings.StringTable.GetString(448168), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If
                cel = Validation.ExcelHelper.ClipToUsedRange(cel, 7)
                If cel Is Nothing Then Exit Sub

                If ColorRadioYes.Checked Then
                    ' Only ColorRadioYes asks for confirmation; answering No leaves the sheet
                    ' untouched.
                    If MsgBox(ResourceStrings.StringTable.GetString(447450), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, ResourceStrings.StringTable.GetString(380)) = MsgBoxResult.No Then Exit Sub
                End If

                ' ToOle gives the BGR integer that Excel's Font.Color returns. For example, pure
                ' red RGB(255,0,0) becomes 255, so the values compare directly.
                Dim k1 As Integer = ColorTranslator.ToOle(GetYsPic(Me).BackColor)
                Dim rgStr As String = ""
                Dim v As String = ""
                Dim rgString11 As String = ""
                Dim si As Boolean = ColorRadioNo.Checked
                Dim hq As Boolean = YsRhqRadio.Checked

                SheetExport.ExcelSheetExporter.BackupRangeForUndo(sht.UsedRange, 0)
                backedUp = True
                ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = False

                If hq Then
                    For Each ce As Excel.Range In cel
                        Dim fg1 As Boolean
                        fg1 = False
                        rgStr = CStr(ce.Formula)
                        rgString11 = ""
                        ' A cell whose formula starts with this marker has no per-character
                        ' colours to read, so its trimmed displayed value is kept or dropped as a
                        ' whole by the cell's font colour.
                        If Mid(rgStr, 1, 1) = ResourceStrings.StringTable.GetString(43628) Then
                            v = Trim(CStr(ce.Value))
                            If v <> "" Then
                                If GetFontColor(ce) = k1 Then
                                    rgString11 = v
                                End If
                            End If
                        ElseIf TypeName(ce.Value) = ResourceStrings.StringTable.GetString(10292) Then
                            ' In place on a text cell, characters are deleted directly so the
                            ' remaining runs keep their own formatting; fg1 then skips the
                            ' write-back below.
                            If si Then fg1 = True
                            If fg1 Then
                                ' Characters are deleted from the end backwards, so removing one
                                ' never shifts the positions still to be checked; a forward loop
                                ' would skip characters.
                                For k11 As Integer = Len(rgStr) To 1 Step -1
                                    If ce.Characters(k11, 1).Font.Color <> k1 Then
                                        ce.Characters(k11, 1).Delete()
                                    End If
                                Next
                            Else
                                ' Matching characters are joined in order, so separate coloured
                                ' runs come out as one string with no separator.
                                For k11 As Integer = 1 To Len(rgStr)
                                    If ce.Characters(k11, 1).Font.Color = k1 Then
                                        rgString11 = rgString11 & ce.Characters(k11, 1).Text
                                    End If
                                Next
                            End If
                        ElseIf GetFontColor(ce) = k1 Then
                            v = Trim(CStr(ce.Value))
                            If v <> "" Then
                                rgString11 = v
                            End If
                        End If
                        If Not fg1 Then
                            ' Keep mode writes only when something matched, so cells without the
                            ' colour are left as they are.
                            If rgString11 <> "" Then
                                rgString11 = CStr(Validation.ExcelHelper.ReadCellValue(rgString11, True, False))
                                If si Then
                                    ce.Value = rgString11
                                Else
                                    ' The result goes into the next column and replaces whatever
                                    ' that cell held.
                                    ce.Offset(0, 1).Value = rgString11
                                End If
                            End If
                        End If
                    Next
                Else
                    For Each ce As Excel.Range In cel
                        Dim fg1 As Boolean
                        fg1 = False
                        rgStr = CStr(ce.Formula)
                        rgString11 = ""
                        If Mid(rgStr, 1, 1) = ResourceStrings.StringTable.GetString(43628) Then
                            v = Trim(CStr(ce.Value))
                            If v <> "" Then
                                If GetFontColor(ce) = k1 Then
                                    rgString11 = ""
                                Else
                                    rgString11 = v
                                End If
                            End If
                        ElseIf TypeName(ce.Value) = CStr(GetLookupItem(10292)) Then
                            If si Then fg1 = True
                            If fg1 Then
                                For k11 As Integer = Len(rgStr) To 1 Step -1
                                    If ce.Characters(k11, 1).Font.Color = k1 Then
                                        ce.Characters(k11, 1).Delete()
                                    End If
                                Next
                            Else
                                For k11 As Integer = 1 To Len(rgStr)
                                    If ce.Characters(k11, 1).Font.Color <> k1 Then
                                        rgString11 = rgString11 & ce.Characters(k11, 1).Text
                                    End If
                                Next
                            End If
                        Else
                            v = Trim(CStr(ce.Value))
                            If v <> "" Then
                                If GetFontColor(ce) = k1 Then
                                    rgString11 = ""
                                Else
                                    rgString11 = v
                                End If
                            End If
                        End If
                        ' Remove mode always writes, even an empty string, so a cell whose whole
                        ' text was in the colour ends up empty.
                        If Not fg1 Then
                            rgString11 = CStr(Validation.ExcelHelper.ReadCellValue(rgString11, True, False))
                            If si Then
                                ce.Value = rgString11
                            Else
                                ce.Offset(0, 1).Value = rgString11
                            End If
                        End If
                    Next
                End If

                ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                MsgBox(GetLookupItem(448190), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                OpenFile(ResourceStrings.StringTable.GetString(448204))
            Catch ex As Exception
                If backedUp Then OpenFile(ResourceStrings.StringTable.GetString(448204))
                ExcelExport.AddinGlobals.ReportError()
            End Try
        End Sub

        Private Sub HandleButtonClick(sender As Object, e As EventArgs)
            ExcelExport.AddinGlobals.CloseForm(Me)
        End Sub

        Private Sub UpdateCheckBoxStates(sender As Object, e As EventArgs)
            ' While _isInitialized is True, the enabled states are left unchanged.
            If _isInitialized Then Exit Sub
            SwCheck.Enabled = FormatRadio3.Checked
            CG_cAllBlank.Enabled = FormatRadio3.Checked
            CG_notPrintChar.Enabled = FormatRadio3.Checked
            ' This option follows GetCgFs3, not FormatRadio3.
            CG_ChkBlankStr.Enabled = GetCgFs3(Me).Checked
            ' The group is enabled exactly when the three options above are disabled.
            CG_GroupDX.Enabled = Not FormatRadio3.Checked
        End Sub
    End Class
End Namespace
