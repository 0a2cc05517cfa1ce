Imports Microsoft.Office.Interop
Imports ExcelExport

' Moved aside from TableMergeForm.vb, unchanged: the merge tab's run handler. It calls the
' table-merge routine 表格合并 and the controls CG_Check1, CG_Check2, CG_Option3 and CG_Cwjj, which
' no file of the tree holds; kept out of the build (App.vbproj).
Namespace EXCEL必备工具箱
Partial Public Class TableMergeForm
    Inherits System.Windows.Forms.Form

    Private Sub HandleRunClick(ByVal sender As Object, ByVal e As EventArgs)
        Dim selectionForm As OptionSelectionState
        Try
            Me.Refresh()
            ' If no sheet name is known, it is refreshed once; if it is still empty, this form
            ' closes and the ZCTIP dialog is shown instead of merging.
            If AddinGlobals.LastSheetName = "" Then
                AddinGlobals.UpdateLastSheetName()
                If AddinGlobals.LastSheetName = "" Then
                    Me.Close()
                    Call New ZCTIP().ShowDialog()
                    Exit Sub
                End If
            End If
            If AddinGlobals.LastSheetName = "" Then Exit Sub

            ' Options 1 and 2 cannot both be on, so the second is unticked, a message is shown and
            ' the run stops so the user can re-check the choice.
            If CG_Check1.Checked And CG_Check2.Checked Then
                CG_Check2.Checked = False
                MsgBox(ResourceStrings.StringTable.GetString(245138), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                Exit Sub
            End If

            _activeWorkbook = AddinGlobals.ExcelApp.ActiveWorkbook
            ' With option 2 on, and only when the active sheet's used range equals a fixed
            ' address, cell A1 is written before the picker opens.
            If CType(AddinGlobals.ExcelApp.ActiveSheet, Excel.Worksheet).UsedRange.Address = ResourceStrings.StringTable.GetString(49302) And CG_Option2.Checked Then
                CallByName(AddinGlobals.ExcelApp.Cells(1, 1), ResourceStrings.StringTable.GetString(21678), CallType.Let, ResourceStrings.StringTable.GetString(7406))
            End If

            ' The count and shared sheet lists are reset before the picker opens, so a choice from
            ' an earlier run is never reused.
            SelectedCount = 0
            AddinGlobals.WorkbookPaths = Nothing
            AddinGlobals.SheetTitles = Nothing
            selectionForm = New OptionSelectionState()
            selectionForm.cWJJ.Checked = CG_Cwjj.Checked
            selectionForm.chkCzml.Checked = CgCzmlCheck.Checked
            selectionForm.Option1_Checked = CG_Option1.Checked
            selectionForm.Option2_Checked = CG_Option2.Checked
            selectionForm.ShowDialog()
            SelectedCount = selectionForm.SelectedCount
            ' If the picker closes with no sheet chosen, nothing is merged and no workbook is
            ' touched.
            If SelectedCount = 0 Then Exit Sub

            _n2Total = CInt(CG_N1.Value)
            _n2Count = CInt(SecondNumericUpDown.Value)
            If CG_Combo1.Text = ResourceStrings.StringTable.GetString(243700) Then
                _cancelled = True
            Else
                _cancelled = False
            End If
            _isCancelled = CG_Option3.Checked
            表格合并()

            ' The active workbook is only released here, never closed.
            If _activeWorkbook IsNot Nothing Then
                _activeWorkbook = Nothing
            End If
            ' Close errors are swallowed so the shared lists below are still cleared, and the
            ' reference is dropped either way.
            If _openedWorkbook IsNot Nothing Then
                Try
                    CType(_openedWorkbook, Excel._Workbook).Close()
                Catch closeError As Exception
                End Try
                _openedWorkbook = Nothing
            End If
            AddinGlobals.WorkbookPaths = Nothing
            AddinGlobals.SheetTitles = Nothing
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub

End Class
End Namespace
