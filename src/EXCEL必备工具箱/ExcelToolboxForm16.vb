' Binds the add-in's font to the form, clears the initializing flag, and wires one button to close
' the form and another to refresh it.
Namespace EXCEL必备工具箱
Partial Public Class ExcelToolboxForm16
    Inherits System.Windows.Forms.Form

    Private Sub InitializeForm(sender As Object, e As EventArgs)
        FormPropertySetter.Bind(Me, AppContext.AddinGlobals.GetFormFont(Me), FormPropertySetter.Font)
        ' Cleared only after the font binding, so the flag reads False once setup is done.
        _initializing = False
    End Sub

    Private Sub HandleButton4Click(sender As Object, e As EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    Private Sub HandleButton3Click(sender As Object, e As EventArgs) Handles Button3.Click
        RefreshWindow(Me)
    End Sub

End Class
End Namespace
