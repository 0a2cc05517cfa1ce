' Once initialized, this handler shows Text2 and the header box from GetHeaderBox whenever Option3
' is checked.
Option Strict Off
Option Explicit On

Namespace EXCEL必备工具箱
Partial Public Class PageSetupForm
	Inherits System.Windows.Forms.Form

    Private Sub OnOptionChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' Events raised before _initialized is set are ignored.
        If Not _initialized Then
            Exit Sub
        End If

        ' With no Else branch, unchecking Option3 leaves both controls visible.
        If ControlStateReader.IsChecked(Option3, ControlStateReader.Checked) Then
            BooleanSetter.Bind(Text2, True, BooleanSetter.Visible)
            BooleanSetter.Bind(GetHeaderBox(Me), True, BooleanSetter.Visible)
        End If
    End Sub
End Class
End Namespace
