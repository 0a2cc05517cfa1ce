Namespace EXCEL必备工具箱
    Partial Public Class DocumentSlimmerForm
        Inherits Form

        Private Sub OnDeleteAllPicsClick(a As Object, b As EventArgs)
            ' Choosing to delete all pictures sets the dependent option False through both
            ' accessors, so it cannot conflict with full deletion.
            If CheckedStateHelper.Evaluate(ZH_DelAllPic, CheckedStateHelper.PrimaryAccessor) Then
                ControlEnabler.Apply(GetFirstDependentControl(Me), False, ControlEnabler.SecondaryAccessor)
                ControlEnabler.Apply(GetFirstDependentControl(Me), False, ControlEnabler.PrimaryAccessor)
            Else
                ControlEnabler.Apply(ZC_BKJ, True, ControlEnabler.PrimaryAccessor)
            End If
        End Sub

        Private Sub OnClearPicturesClick(a As Object, b As EventArgs)
            ' This mirrors the handler above. Checking this option sets delete-all False through
            ' both accessors.
            If Not CheckedStateHelper.Evaluate(GetFirstDependentControl(Me), CheckedStateHelper.PrimaryAccessor) Then
                ControlEnabler.Apply(GetSecondDependentControl(Me), True, ControlEnabler.PrimaryAccessor)
            Else
                ControlEnabler.Apply(ZH_DelAllPic, False, ControlEnabler.SecondaryAccessor)
                ControlEnabler.Apply(ZH_DelAllPic, False, ControlEnabler.PrimaryAccessor)
            End If
        End Sub

        ''' <summary>
        ''' Runs on load, so the initial state already follows the third control.
        ''' </summary>
        Private Sub OnToolboxLoad(a As Object, b As EventArgs)
            If CheckedStateHelper.Evaluate(GetThirdDependentControl(Me), CheckedStateHelper.SecondaryAccessor) Then
                ControlEnabler.Apply(GetFourthDependentControl(Me), True, ControlEnabler.PrimaryAccessor)
            Else
                ControlEnabler.Apply(Czml, False, ControlEnabler.PrimaryAccessor)
            End If
        End Sub
    End Class
End Namespace
