' On load, sets Enabled to True on the object that GetCGOptHBKZ returns, but only when
' _components2 compares equal to False.
Namespace EXCEL必备工具箱
    Partial Public Class MergeCellsForm
        Inherits Form

        Private Sub OnFormLoad(a As Object, b As EventArgs)
            ' If the comparison fails, the handler changes nothing.
            If ObjectEquality.Bind(_components2, False, False, ObjectEquality.ConditionalCompareObjectEqual) Then
                BooleanSetter.Bind(GetCGOptHBKZ(Me), True, BooleanSetter.Enabled)
            End If
        End Sub
    End Class
End Namespace
