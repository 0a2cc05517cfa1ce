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
