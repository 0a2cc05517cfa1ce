' Handlers that pass a text box, a range field, a caption, a number and a flag to
' AppContext.ErrorReporter.选定区域, then check the source range or open a link form.
Imports Microsoft.Office.Interop

Namespace EXCEL必备工具箱
Partial Public Class DependentDropdownForm
    Inherits Form

#Region "初始化"
#End Region

    Private Sub ValidateSelection(sender As Object, e As EventArgs)
        ' The numeric argument is 2 when CheckBox1 is checked and 3 otherwise.
        AppContext.ErrorReporter.选定区域(Me, SS_SJY, _selectedRange, "源 数 据", CInt(IIf(CheckBox1.Checked, 2, 3)), True)
        ' The message appears only when _selectedRange is set and spans exactly one row and one
        ' column.
        If _selectedRange IsNot Nothing AndAlso _selectedRange.Rows.Count = 1 AndAlso _selectedRange.Columns.Count = 1 Then
            If CheckBox1.Checked Then
                MsgBox("" & EJ_MB.Text & "", MsgBoxStyle.Information, "提示")
            Else
                MsgBox("" & EJ_MB.Text & "", MsgBoxStyle.Information, "提示")
            End If
        End If
    End Sub
    Private Sub PickFirstRange(sender As Object, e As EventArgs)
        AppContext.ErrorReporter.选定区域(Me, SS_SJY, _firstRange, "源 数 据", 2, False)
    End Sub
    Private Sub PickSecondRange(sender As Object, e As EventArgs)
        AppContext.ErrorReporter.选定区域(Me, SS_MB, _secondRange, "源 数 据", 2, True)
    End Sub
    Private Sub OpenWorkbookLink(sender As Object, e As LinkLabelLinkClickedEventArgs)
        ' A workbook is added when none is open, before LinkTargetForm appears.
        If AppContext.ErrorReporter.ExcelApp.Workbooks.Count = 0 Then
            AppContext.ErrorReporter.ExcelApp.Workbooks.Add()
        End If
        Dim frm As New LinkTargetForm
        frm.Text = LinkLabel1.Text
        frm.Show()
    End Sub

End Class
End Namespace
