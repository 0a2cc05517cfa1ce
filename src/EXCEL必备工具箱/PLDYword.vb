' Windows Forms form with a numeric up-down control and a timer, whose handler passes the form and
' MethodCaller.Close to MethodCaller.Bind.
Namespace EXCEL必备工具箱
Partial Public Class PLDYword
    Inherits System.Windows.Forms.Form

    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown

    Friend WithEvents Timer1 As System.Timers.Timer

    Private Sub HandleFormLoad(sender As Object, e As EventArgs)
        MethodCaller.Bind(Me, MethodCaller.Close)
    End Sub

End Class
End Namespace
