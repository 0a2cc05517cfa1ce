Imports Microsoft.Office.Interop

Namespace EXCEL必备工具箱
Partial Public Class BatchCellToolsForm
    Inherits Form

    Private Sub OnReplaceClick(sender As Object, e As EventArgs)
        If ExcelExport.AddinGlobals.GetKeyState(17) < 0 Then
            Dim helpForm As New HelpForm
            helpForm.Tag = CallByName(sender, ResourceStrings.StringTable.GetString(107170), CallType.Get)
            helpForm.Show()
        Else
            Try
                Dim GGG As New CellReplaceDialog
                GGG.Tag = CallByName(sender, CStr(GetResourceString(107170)), CallType.Get)
                GetZfcOptionOne(GGG).Checked = GetFormatOptionOne(Me).Checked
                GGG.FW2.Checked = SheetScopeOption.Checked
                GGG.FW3.Checked = GetFormatOptionThree(Me).Checked
                GGG.chk_PLnotClosing.Checked = GetNotClosingCheckBox(Me).Checked
                Me.Hide()
                GGG.Instance(Me)
                Validation.ExcelHelper.RestoreFormState(GGG)
            Catch ex As Exception
                AddinGlobals.RestoreExcelState()
            End Try
        End If
    End Sub

    '---------------------- 查找并替换 -- 替换中 -----------------------
    Private Sub ReplaceInRange(ByRef sy As Excel.Range)
        Try
            ' Only the first character of the resource string is searched for, and xlPart matches
            ' it anywhere inside a cell's text.
            sy.Replace(Strings.Left(CStr(GetResourceString(79756)), 1), GetResourceString(7406), Excel.XlLookAt.xlPart)
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub OnWarnClick(sender As Object, e As EventArgs)
        ' The choice is saved only while _isInitialized is False; an unchecked box saves an empty
        ' string.
        If Not _isInitialized Then
            ExcelExport.AddinGlobals.SaveSetting(CStr(GetResourceString(668610)), CStr(IIf(GetNotClosingCheckBox(Me).Checked, ResourceStrings.StringTable.GetString(10170), "")))
        End If
    End Sub

    Private Sub OnTabMessageClick(sender As Object, e As EventArgs)
        If Not _isInitialized Then
            ' The tab index is stored as text, so "2" stands for the third tab.
            ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(668638), CStr(TabControl1.SelectedIndex))
        End If
    End Sub

    Private Sub OnTabsMouseDown(sender As Object, e As MouseEventArgs)
        Try
            Dim mousePoint = New Point(e.X, e.Y)
            ' The mouse point is in TabControl coordinates, the same as GetTabRect; any error is
            ' swallowed, so a failed click leaves the tab unchanged.
            For n As Integer = 0 To TabControl1.TabCount() - 1
                Dim TabRect = TabControl1.GetTabRect(n)
                If TabRect.Contains(mousePoint) Then
                    TabControl1.SelectedIndex = n
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub OnCloseClick(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub OnHelpClick(sender As Object, e As EventArgs)
        ProcessItem(Me)
    End Sub

End Class
End Namespace
