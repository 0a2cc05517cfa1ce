' Obfuscator proxy: each slot stands for one plain member access, and AddItem runs the slot it is handed,
' so `ListItemAdder.AddItem(items, value, ListItemAdder.AddTarget)` does what `items.Add(value)` did.
Friend NotInheritable Class ListItemAdder

    Friend Shared ReadOnly AddTarget As Action(Of Object, Object) = Sub(t, v) t.Add(v)
    Friend Shared ReadOnly AddItemMode As Action(Of Object, Object) = Sub(t, v) t.Add(v)

    Friend Shared Sub AddItem(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class
