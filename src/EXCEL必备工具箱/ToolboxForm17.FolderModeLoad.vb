Namespace EXCEL必备工具箱
Partial Public Class ToolboxForm17
    Inherits Form

    Private _isInitialized As Boolean

    Private Sub HandleFormLoad(sender As Object, e As EventArgs)
        If Not _isInitialized Then
            ' Czml is enabled only while RadioFold is checked, so it follows the folder mode
            ' choice.
            If CheckedStateHelper.Bind(RadioFold, CheckedStateHelper.VideoGlyph) Then
                ControlEnabler.Bind(Czml, True, ControlEnabler.Instance16)
            Else
                ControlEnabler.Bind(Czml, False, ControlEnabler.Instance16)
            End If
            ' RadioThis picks which of the two stored caption texts is shown.
            If CheckedStateHelper.Bind(RadioThis, CheckedStateHelper.VideoGlyph) Then
                ItemsAdder.Bind(GetOption2(Me), CStr(GetFromIndex(601420)), ItemsAdder.RedoButton)
            Else
                ItemsAdder.Bind(GetOption2(Me), CStr(GetFromIndex(602030)), ItemsAdder.RedoButton)
            End If
        End If
    End Sub

End Class
End Namespace
