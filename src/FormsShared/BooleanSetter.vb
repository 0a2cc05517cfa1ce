' BooleanSetter.ApplyFormState(form, value) without a slot, as some forms call it: the form's TopMost,
' which the slotted calls beside it set through BooleanSetter.TopMost.
Partial Friend NotInheritable Class BooleanSetter
    Friend Shared Sub ApplyFormState(ByVal t As Object, ByVal v As Object)
        ApplyFormState(t, v, TopMost)
    End Sub
End Class
