Namespace EXCEL必备工具箱
Partial Public Class BomConverterForm
    Inherits Form

    Friend WithEvents RadioButton2 As RadioButton
    Friend WithEvents RadioButton1 As RadioButton

    Private _actionPending As Boolean

    ''' <summary>
    ''' There is no Handles clause here, so this runs only where it is attached to the Load event by
    ''' hand.
    ''' </summary>
    Private Sub HandleFormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FormPropertySetter.Bind(Me, AppContext.ErrorReporter.GetFormIcon(Me), FormPropertySetter.Owner)
        ' The flag is reset on every load, so a pending action left from an earlier showing of
        ' this form does not carry over.
        _actionPending = False
    End Sub

    Private Sub HandleButtonFiveClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        MethodCaller.Bind(Me, MethodCaller.Close)
    End Sub

    Private Sub HandleButtonFourClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        AppContext.ErrorReporter.ShowHelp(Me)
    End Sub
End Class
End Namespace
