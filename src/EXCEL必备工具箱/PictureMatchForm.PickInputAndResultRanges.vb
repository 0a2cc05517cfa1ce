Imports Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Public Class PictureMatchForm
    Inherits System.Windows.Forms.Form

    Private _inputRange As Range
    Private _resultRange As Range

    Private Sub OnHelpButtonClick(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub OnFormLoad(sender As Object, e As EventArgs)
        AppContext.ErrorReporter.InitializeForm(Me)
    End Sub

    Private Sub OnCopyColumnsClick(sender As Object, e As EventArgs)
        Try
            Me.Hide()
            ' Type 8 makes Excel's InputBox return a cell reference. The form is hidden first so
            ' the user can select cells on the sheet.
            Dim selection As Object = AppContext.ErrorReporter.ExcelApp.InputBox(StringResources.StringResources.GetString(50116), GetResourceString(380), , , , , , 8)
            ' Any other result, such as the Boolean from Cancel, shows the form again and keeps
            ' the previous range.
            If TypeName(selection) <> CStr(GetResourceString(8906)) Then
                Me.Show()
                Exit Sub
            End If
            Me.Show()
            _inputRange = CallByName(selection, StringResources.StringResources.GetString(50160), CallType.Get, 1)
            ' Only the first column of a multi-column pick is kept.
            _inputRange = _inputRange.Columns(1)
            YC_tMB.Text = _inputRange.Address(, , XlReferenceStyle.xlA1)
            ' Setting TopMost briefly brings the form in front of Excel, then releases it.
            Me.TopMost = True
            Me.Show()
            Me.TopMost = False
        Catch ex As Exception
            RunBootstrap()
        End Try
    End Sub

    Private Sub OnCopyParentClick(sender As Object, e As EventArgs)
        Try
            Me.Hide()
            Dim selection As Object = AppContext.ErrorReporter.ExcelApp.InputBox(CStr(GetResourceString(50174)), StringResources.StringResources.GetString(380), , , , , , 8)
            If TypeName(selection) <> StringResources.StringResources.GetString(8906) Then
                Me.Show()
                Exit Sub
            End If
            Me.Show()
            _resultRange = CallByName(selection, StringResources.StringResources.GetString(50160), CallType.Get, 1)
            _resultRange = _resultRange.Columns(1)
            ' The target shows its sheet name before the address.
            GetTSjyControl(Me).Text = CStr(CallByName(_resultRange.Parent, StringResources.StringResources.GetString(43576), CallType.Get) & GetResourceString(50220) & _resultRange.Address(, , XlReferenceStyle.xlA1))
            Me.TopMost = True
            Me.Show()
            Me.TopMost = False
        Catch ex As Exception
            AppContext.ErrorReporter.ReportError()
        End Try
    End Sub
End Class
End Namespace
