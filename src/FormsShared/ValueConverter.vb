' Obfuscator proxy: each slot stands for one plain conversion, and ToText runs the slot it is handed,
' so `ValueConverter.ToText(x, ValueConverter.KeyBinding)` does what `CStr(x)` did.
Friend NotInheritable Class ValueConverter

    Friend Shared ReadOnly KeyBinding As Func(Of Object, String) = Function(t) CStr(t)
    Friend Shared ReadOnly MouseBinding As Func(Of Object, String) = Function(t) TypeName(t)

    Friend Shared Function ToText(ByVal t As Object, ByVal slot As Func(Of Object, String)) As String
        Return slot(t)
    End Function
End Class
