Imports Microsoft.Office.Interop

Namespace EXCEL必备工具箱
Partial Public Class ExtraToolsForm
    Inherits System.Windows.Forms.Form

    Private Sub SetupForm(ByVal a As Object, ByVal b As EventArgs)
        AddinGlobals.ShowHelp(Me)
    End Sub


    Private Sub SelectSourceRange_Click(ByVal a As Object, ByVal b As EventArgs)
        Try
            ' This call and the target pick differ only in text box, field, prompt and number (2
            ' here, 4 there), so a change to one usually belongs in both.
            AppContext.ErrorReporter.选定区域(Me, XT_textQY1, _selectionRange, "选定原表格区域，并回车。", 2, False)
        Catch ex As Exception
            AppContext.AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub SelectTargetRange_Click(ByVal a As Object, ByVal b As EventArgs)
        Try
            AppContext.ErrorReporter.选定区域(Me, XT_textQY2, _resultRange, "选择目标取数区域，并回车。", 4, False)
        Catch ex As Exception
            AppContext.AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub Button1_Click(ByVal a As Object, ByVal b As EventArgs)
        MethodCaller.Invoke(Me, MethodCaller.Close)
    End Sub
End Class
End Namespace
