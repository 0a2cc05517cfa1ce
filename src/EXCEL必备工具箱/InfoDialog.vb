Namespace EXCEL必备工具箱
Partial Public Class InfoDialog
    Inherits System.Windows.Forms.Form

    Friend WithEvents LinkLabel12 As LinkLabel
    Friend WithEvents LinkLabel10 As LinkLabel

    Dim _connectionString As String

    Private Sub OnFormLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            FormPropertySetter.Invoke(Me, ExcelExport.AddinGlobals.GetFormIcon(Me), FormPropertySetter.Icon)
            ' Failures in this check are swallowed, so a problem here never stops the rest of the
            ' load.
            Try
                If EmptyTextTest.Invoke(_connectionString, EmptyTextTest.IsNullOrEmpty) Then
                    DebugLogger.Invoke(_connectionString, DebugLogger.WriteLine)
                End If
            Catch ex As Exception
            End Try
            ' This is only a warning. The load still goes on to turn off the IME and lay out the
            ' controls when the item is missing.
            If Not IsValidInput(GetText(654272)) Then
                MsgBox(ResourceStrings.StringTable.GetString(654288), MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(380))
            End If
            Me.ImeMode = ImeMode.Off
            ExcelExport.AddinGlobals.LayoutFormControls(Me)
        Catch ex As Exception
            ' Any exception above, from styling, the warning or layout, ends up here, and the
            ' steps after the failing one are skipped.
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub OnTabDrawItem(sender As Object, e As DrawItemEventArgs) Handles TabControl1.DrawItem
        ExcelExport.AddinGlobals.DrawTabHeader(Me, TabControl1, e)
    End Sub

    Private Sub OnHelpButtonClick(sender As Object, e As EventArgs) Handles Command1.Click
        MethodCaller.Bind(Me, MethodCaller.Close)
    End Sub

    Private Sub OpenWebsiteLink(sender As Object, e As EventArgs) Handles LinkLabel1.LinkClicked
        Shell(CStr(GetText(654312)))
    End Sub

    Private Sub OpenSupportLink(sender As Object, e As EventArgs) Handles LinkLabel2.LinkClicked
        Shell(CStr(GetText(654458)))
    End Sub
End Class
End Namespace
