' Keeps the picture options on the slimmer form from being chosen together: checking one unchecks
' and disables its counterpart, and the else branches enable a related control. State is read
' through ControlStateReader and written through BooleanSetter.
Namespace EXCEL必备工具箱
    Partial Public Class DocumentSlimmerForm
        Inherits Form

        Private Sub OnDeleteAllPicsClick(a As Object, b As EventArgs)
            If ControlStateReader.Evaluate(ZH_DelAllPic, ControlStateReader.Checked) Then
                ' The option is unchecked before it is disabled, so it cannot stay selected once
                ' the user can no longer clear it.
                BooleanSetter.Apply(GetFirstDependentControl(Me), False, BooleanSetter.Checked)
                BooleanSetter.Apply(GetFirstDependentControl(Me), False, BooleanSetter.Enabled)
            Else
                BooleanSetter.Apply(ZC_BKJ, True, BooleanSetter.Enabled)
            End If
        End Sub

        Private Sub OnClearPicturesClick(a As Object, b As EventArgs)
            If Not ControlStateReader.Evaluate(GetFirstDependentControl(Me), ControlStateReader.Checked) Then
                BooleanSetter.Apply(GetSecondDependentControl(Me), True, BooleanSetter.Enabled)
            Else
                ' Uses the same order as the delete-all handler: clear the check first, then lock
                ' the box.
                BooleanSetter.Apply(ZH_DelAllPic, False, BooleanSetter.Checked)
                BooleanSetter.Apply(ZH_DelAllPic, False, BooleanSetter.Enabled)
            End If
        End Sub

        Private Sub OnToolboxLoad(a As Object, b As EventArgs)
            ' The starting state depends only on whether the third dependent control is checked.
            ' When it is unchecked, the else branch disables Czml and leaves the fourth dependent
            ' control unchanged.
            If ControlStateReader.Evaluate(GetThirdDependentControl(Me), ControlStateReader.Checked) Then
                BooleanSetter.Apply(GetFourthDependentControl(Me), True, BooleanSetter.Enabled)
            Else
                BooleanSetter.Apply(Czml, False, BooleanSetter.Enabled)
            End If
        End Sub
    End Class
End Namespace
