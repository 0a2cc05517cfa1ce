' CheckedSetter.ApplyFormState(form, value) without a slot, as some forms call it: the form's TopMost,
' which the slotted calls beside it set through CheckedSetter.FormState.
Partial Friend NotInheritable Class CheckedSetter
    Friend Shared Sub ApplyFormState(ByVal t As Object, ByVal v As Object)
        ApplyFormState(t, v, FormState)
    End Sub
End Class
