' Obfuscator proxy: ComboBoxHelper.AddItem(items, v, slot) stands for items.Add(v).
Friend NotInheritable Class ComboBoxHelper

    Friend Shared ReadOnly AddItemMode As Action(Of Object, Object) = Sub(t, v) t.Add(v)

    Friend Shared Sub AddItem(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class
