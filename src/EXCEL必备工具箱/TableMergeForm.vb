Imports Microsoft.Office.Interop
Imports ExcelExport

Namespace EXCEL必备工具箱
Partial Public Class TableMergeForm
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
        AddinGlobals.WorkbookPaths = Nothing
        AddinGlobals.SheetTitles = Nothing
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
#End Region

End Class
End Namespace
