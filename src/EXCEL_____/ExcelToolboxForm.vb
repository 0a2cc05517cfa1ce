Imports Microsoft.Office.Interop
Imports ExcelExport

Namespace EXCEL必备工具箱
Partial Public Class ExcelToolboxForm
    Inherits System.Windows.Forms.Form

#Region "全局变量"
#End Region

#Region "窗体加载前处理"
    '标记，窗体是否被关闭
    Private Sub HandleFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        _isClosing = True
    End Sub

    Private Sub HandleFormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        ' The shared sheet lists are cleared so the next form starts empty.
        AddinGlobals.SheetNames = Nothing
        AddinGlobals.SheetObjects = Nothing
        AddinGlobals.SelectionCache = Nothing
    End Sub

    Private Sub InitializeControls(ByVal sender As Object, ByVal e As EventArgs)
        Dim settingValue As String
        Try
            Me.Icon = AddinGlobals.GetFormIcon(Me)
            ' Val gives 0 for a missing or non-numeric setting, so the first tab is shown.
            TabControl1.SelectedIndex = CInt(Val(AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(245088))))
            Validation.ExcelHelper.GetLastColumnLetter(True).Split(","c)
            CG_Combo1.SelectedIndex = 0
            CG_Combo2.SelectedIndex = 0
            settingValue = AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(245114))
            ' Only a positive saved value is applied; zero or non-numeric keeps the control's
            ' current value.
            If Val(settingValue) > 0 Then
                KzNumberOne.Value = CDec(Val(settingValue))
            End If
            AddinGlobals.LayoutFormControls(Me)
            _isAdvancedMode = False
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub
#End Region

#Region "1.控件属性(ed)"
    '禁用窗体
    Private Sub SetControlsEnabled(Optional ByVal fal As Boolean = False)
        CG_Combo1.Enabled = Not (fal)
        CG_Option1.Enabled = Not (fal)
        CG_Option2.Enabled = Not (fal)
        Frame4.Enabled = Not (fal)
        SecondNumericUpDown.Enabled = Not (fal)
        CgCzmlCheck.Enabled = Not (fal)
        ' Passing True locks the controls and shows the progress bar; False does the reverse.
        CG_ProgressBar1.Visible = fal
        ConfirmButton.Enabled = Not (fal)
    End Sub
    '禁用控制台
    Private Sub SetKzControlsEnabled(Optional ByVal fal As Boolean = False)
        KzNumberOne.Enabled = Not (fal)
        KZ_chkKH.Enabled = Not (fal)
        KZ_LinkLabel1.Enabled = Not (fal)
        KZ_ProgressBar1.Visible = fal
        KzQdButton.Enabled = Not (fal)
    End Sub

    Private Sub ShowTabMessage(ByVal sender As Object, ByVal e As EventArgs)
        ' While in advanced mode, tab changes are not saved.
        If Not _isAdvancedMode Then
            AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(245088), CStr(TabControl1.SelectedIndex))
        End If
    End Sub

    Private Sub DrawTabItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)
        AddinGlobals.DrawTabHeader(Me, TabControl1, e)
    End Sub

    Private Sub HandleHelpClick(ByVal sender As Object, ByVal e As EventArgs)
        Me.Close()
    End Sub

    Private Sub UpdateCounts(ByVal sender As Object, ByVal e As EventArgs)
        If _isAdvancedMode Then Exit Sub
        ' Mode 0 forces the first number to 1; mode 1 keeps the second one above it, e.g. 3 gives
        ' 4.
        If CG_Combo2.SelectedIndex = 0 Then
            CG_N1.Value = 1
        End If
        If CG_Combo2.SelectedIndex = 1 Then
            SecondNumericUpDown.Value = CG_N1.Value + 1
        End If
    End Sub
#End Region

#Region "表格合并"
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
            AddinGlobals.SheetNames = Nothing
            AddinGlobals.SheetObjects = Nothing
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
            AddinGlobals.SheetNames = Nothing
            AddinGlobals.SheetObjects = Nothing
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub
#End Region

End Class
End Namespace
