' Unmerges merged cells and fills them, then reports two totals, for a scope picked by four radio
' buttons: the active sheet's used range, the current selection, the selected sheets, or every
' worksheet in the active workbook. Each scope gathers merged-area addresses with
' GetMergedAreaAddresses and passes them, with the sheet and the TC_HLFWB option, to
' UnmergeAndFill. The value that call returns is added to rr, and the rest of each list is added
' to oo. A second handler relabels option controls when the orientation radios change.
Imports Microsoft.Office.Interop.Excel
Namespace EXCEL必备工具箱
Partial Public Class MergeCellsForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns early when no workbook is open, when the user declines the prompt for an unsaved
    ''' workbook, or when a WPS host has a protected workbook structure. Any exception goes to
    ''' InvokeSetup and is not raised further.
    ''' </summary>
    Private Sub 合并单元格填充值()
        Dim 操作区域 As Boolean
        Dim sht As Worksheet
        Dim wbk As Workbook
        Dim fwbk As String
        Dim rr, oo, k1, k2 As Integer
        Dim mergeList As List(Of String)
        Try
            If ExcelExport.AddinGlobals.ExcelApp.Workbooks.Count = 0 Then Exit Sub
            操作区域 = TC_HLFWB.Checked
            sht = ExcelExport.AddinGlobals.ExcelApp.ActiveSheet
            wbk = ExcelExport.AddinGlobals.ExcelApp.ActiveWorkbook
            If Not wbk.Saved Then
                If MsgBox(BoxIndex(133868), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, ResourceStrings.StringTable.GetString(380)) <> MsgBoxResult.Yes Then
                    Exit Sub
                End If
            End If
            ' The checked scope button's caption is used in the messages. The checks run in order,
            ' so if several buttons were checked the last one's text wins, and the caption stays
            ' empty if none is checked.
            fwbk = ""
            If TC_R1.Checked Then
                fwbk = TC_R1.Text
            End If
            If TC_R2.Checked Then
                fwbk = TC_R2.Text
            End If
            If TC_R3.Checked Then
                fwbk = TC_R3.Text
            End If
            If TC_R4.Checked Then
                fwbk = TC_R4.Text
            End If
            mergeList = New List(Of String)
            rr = 0
            oo = 0
            k1 = 0
            k2 = 0
            If ExcelExport.AddinGlobals.IsWpsHost AndAlso wbk.ProtectStructure Then
                MsgBox(ResourceStrings.StringTable.GetString(640824), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                Exit Sub
            End If
            If TC_R1.Checked OrElse TC_R2.Checked Then
                If TC_R2.Checked Then
                    ' The selection's type name must match a string-table entry, or the selection
                    ' scope is refused before any merged areas are looked up.
                    If TypeName(ExcelExport.AddinGlobals.ExcelApp.Selection) <> ResourceStrings.StringTable.GetString(8906) Then
                        MsgBox(ResourceStrings.StringTable.GetString(640884), MsgBoxStyle.Information, BoxIndex(380))
                        Exit Sub
                    End If
                    mergeList = Validation.ExcelHelper.GetMergedAreaAddresses(ExcelExport.AddinGlobals.ExcelApp.Selection, False)
                End If
                If TC_R1.Checked Then
                    mergeList = Validation.ExcelHelper.GetMergedAreaAddresses(sht.UsedRange, False)
                End If
                ' For example, a selection with no merged areas gives an empty list, and the
                ' message starts with the scope caption.
                If mergeList.Count = 0 Then
                    MsgBox(fwbk & ResourceStrings.StringTable.GetString(640912), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If
                ' In the single-sheet scopes a protected sheet stops the run with a message. The
                ' multi-sheet scopes below skip such sheets silently, so those sheets add nothing
                ' to either total.
                If sht.ProtectContents Then
                    MsgBox(ResourceStrings.StringTable.GetString(640946), MsgBoxStyle.Information, BoxIndex(380))
                    Exit Sub
                End If
                rr = UnmergeAndFill(sht, mergeList, 操作区域)
                ' oo is the part of the list that UnmergeAndFill did not report. For example, 5
                ' areas with a return value of 3 gives oo = 2.
                oo = mergeList.Count - rr
            End If
            If TC_R3.Checked Then
                Dim 表 As Object = Nothing
                ' Only the sheets selected in the workbook's first window are visited, and the
                ' type test passes over anything that is not a worksheet.
                For Each 表 In wbk.Windows(1).SelectedSheets
                    If 表.Type = XlSheetType.xlWorksheet Then
                        sht = 表
                        mergeList = Validation.ExcelHelper.GetMergedAreaAddresses(sht.UsedRange, False)
                        If mergeList.Count > 0 Then
                            If Not sht.ProtectContents Then
                                k1 = UnmergeAndFill(sht, mergeList, 操作区域)
                                k2 = mergeList.Count - k1
                                rr = rr + k1
                                oo = oo + k2
                            End If
                        End If
                    End If
                Next
            End If
            If TC_R4.Checked Then
                ' k1 and k2 are per-sheet figures. They are added to rr and oo so the final
                ' message covers all processed sheets.
                For Each sht In wbk.Worksheets
                    mergeList = Validation.ExcelHelper.GetMergedAreaAddresses(sht.UsedRange, False)
                    If mergeList.Count > 0 Then
                        If Not sht.ProtectContents Then
                            k1 = UnmergeAndFill(sht, mergeList, 操作区域)
                            k2 = mergeList.Count - k1
                            rr = rr + k1
                            oo = oo + k2
                        End If
                    End If
                Next
            End If
            ' The form closes when the add-in is not initialized, but the summary message is still
            ' shown afterwards.
            If Not ExcelExport.AddinGlobals.IsInitialized Then
                Me.Close()
            End If
            ' The format string is built from two string-table pieces placed around the scope
            ' caption, with rr and oo passed as the format arguments.
            MsgBox(String.Format(CStr(BoxIndex(640984)) & fwbk & ResourceStrings.StringTable.GetString(641006), rr, oo), MsgBoxStyle.Information, BoxIndex(380))
        Catch ex As Exception
            InvokeSetup()
        End Try
    End Sub

    ''' <summary>
    ''' Updates the option captions for the selected orientation, and does nothing while
    ''' _components2 converts to True. If both CG_Opt_ZX and CG_Opt_HX are checked, the second block
    ''' runs last and its texts stay.
    ''' </summary>
    Private Sub OptionCheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If CBool(_components2) Then Exit Sub
        If CG_Opt_ZX.Checked Then
            ' The CG_Opt_LX caption depends on whether CG_chk_FBHBNR is ticked, so it is set again
            ' each time this handler runs.
            If CG_chk_FBHBNR.Checked Then
                CG_Opt_LX.Text = ResourceStrings.StringTable.GetString(641202)
            Else
                CG_Opt_LX.Text = ResourceStrings.StringTable.GetString(635494)
            End If
            CG_chk_FBHBNR.Text = CStr(BoxIndex(635320))
            OptionHbkz.Text = ResourceStrings.StringTable.GetString(635414)
            CG_chk_FBHBKZ.Text = ResourceStrings.StringTable.GetString(635320)
        End If
        If CG_Opt_HX.Checked Then
            If CG_chk_FBHBNR.Checked Then
                CG_Opt_LX.Text = CStr(BoxIndex(641202))
            Else
                CG_Opt_LX.Text = ResourceStrings.StringTable.GetString(641234)
            End If
            CG_chk_FBHBNR.Text = ResourceStrings.StringTable.GetString(641302)
            OptionHbkz.Text = ResourceStrings.StringTable.GetString(641318)
            CG_chk_FBHBKZ.Text = ResourceStrings.StringTable.GetString(641302)
        End If
    End Sub
End Class
End Namespace
