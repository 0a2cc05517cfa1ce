' Obfuscator proxies that no copy holds (style of src/ObfuscatorProxies): each slot stands for one
' plain call, and the class's method runs the slot it is handed.

' Value to text: the type name of a value (TypeName) or its text (CStr).
Friend NotInheritable Class FormulaWriter

    Friend Shared ReadOnly MouseBinding As Func(Of Object, String) = Function(t) TypeName(t)
    Friend Shared ReadOnly KeyBinding As Func(Of Object, String) = Function(t) CStr(t)

    Friend Shared Function ToText(ByVal t As Object, ByVal slot As Func(Of Object, String)) As String
        Return slot(t)
    End Function
End Class

' Adding an item to a list's or combo box's Items.
Friend NotInheritable Class ListItemAdder

    Friend Shared ReadOnly AddItemMode As Action(Of Object, Object) = Sub(t, v) t.Add(v)
    Friend Shared ReadOnly AddTarget As Action(Of Object, Object) = Sub(t, v) t.Add(v)

    Friend Shared Sub AddItem(ByVal t As Object, ByVal v As Object, ByVal slot As Action(Of Object, Object))
        slot(t, v)
    End Sub
End Class
