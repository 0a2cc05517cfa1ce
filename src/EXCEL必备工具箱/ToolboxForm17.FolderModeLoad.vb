' On form load, unless already initialized, passes Czml an enabled value matching RadioFold and
' gives GetOption2's control one of two indexed strings, chosen by RadioThis.
Namespace EXCEL必备工具箱
Partial Public Class ToolboxForm17
    Inherits Form

    Private _isInitialized As Boolean

    Private Sub HandleFormLoad(sender As Object, e As EventArgs)
        If Not _isInitialized Then
            ' Czml is passed True when RadioFold reads as checked and False otherwise.
            If ControlStateReader.Bind(RadioFold, ControlStateReader.Checked) Then
                BooleanSetter.Bind(Czml, True, BooleanSetter.Enabled)
            Else
                BooleanSetter.Bind(Czml, False, BooleanSetter.Enabled)
            End If
            ' Picks index 601420 when RadioThis reads as checked, else 602030.
            If ControlStateReader.Bind(RadioThis, ControlStateReader.Checked) Then
                NameTextSetter.Bind(GetOption2(Me), CStr(GetFromIndex(601420)), NameTextSetter.Text)
            Else
                NameTextSetter.Bind(GetOption2(Me), CStr(GetFromIndex(602030)), NameTextSetter.Text)
            End If
        End If
    End Sub

End Class
End Namespace
