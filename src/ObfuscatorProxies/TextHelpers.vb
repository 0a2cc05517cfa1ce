' Obfuscator proxies for text operations and list items: each slot stands for one plain call.

' String comparison, as `a = b` compiles.
Friend NotInheritable Class TextComparer

    Friend Shared ReadOnly CompareStringOp As Func(Of Object, Object, Object, Integer) = Function(t, v, w) Microsoft.VisualBasic.CompilerServices.Operators.CompareString(CStr(t), CStr(v), CBool(w))

    Friend Shared Function InvokeSlot(ByVal t As Object, ByVal v As Object, ByVal w As Object, ByVal slot As Func(Of Object, Object, Object, Integer)) As Integer
        Return slot(t, v, w)
    End Function
End Class

' Replace.
Friend NotInheritable Class TextReplacer

    Friend Shared ReadOnly ReplaceOp As Func(Of Object, Object, Object, Object) = Function(t, v, w) Replace(CStr(t), CStr(v), CStr(w))

    Friend Shared Function InvokeSlot(ByVal t As Object, ByVal v As Object, ByVal w As Object, ByVal slot As Func(Of Object, Object, Object, Object)) As Object
        Return slot(t, v, w)
    End Function
End Class

' Mid.
Friend NotInheritable Class StringOps

    Friend Shared ReadOnly MidOp As Func(Of Object, Object, Object, Object) = Function(t, v, w) Mid(CStr(t), CInt(v), CInt(w))

    Friend Shared Function InvokeSlot(ByVal t As Object, ByVal v As Object, ByVal w As Object, ByVal slot As Func(Of Object, Object, Object, Object)) As Object
        Return slot(t, v, w)
    End Function
End Class

' InStr.
Friend NotInheritable Class TextSearch

    Friend Shared ReadOnly InStrOp As Func(Of Object, Object, Object, Object) = Function(t, v, w) InStr(CStr(t), CStr(v), CType(w, CompareMethod))

    Friend Shared Function InvokeSlot(ByVal t As Object, ByVal v As Object, ByVal w As Object, ByVal slot As Func(Of Object, Object, Object, Object)) As Object
        Return slot(t, v, w)
    End Function
End Class

' Trim.
Friend NotInheritable Class TextFunctions

    Friend Shared ReadOnly Trimmed As Func(Of Object, Object) = Function(t) Trim(CStr(t))
    Friend Shared ReadOnly LowerCase As Func(Of Object, Object) = Function(t) LCase(CStr(t))
    Friend Shared ReadOnly Text As Func(Of Object, Object) = Function(t) t.Text
    Friend Shared ReadOnly EnvironmentVariable As Func(Of Object, Object) = Function(t) Environ(CStr(t))
    Friend Shared ReadOnly GetFileName As Func(Of Object, Object) = Function(t) IO.Path.GetFileName(t)
    Friend Shared ReadOnly GetExtension As Func(Of Object, Object) = Function(t) IO.Path.GetExtension(t)
    Friend Shared ReadOnly GetFileNameWithoutExtension As Func(Of Object, Object) = Function(t) IO.Path.GetFileNameWithoutExtension(t)
    Friend Shared ReadOnly GetDirectoryName As Func(Of Object, Object) = Function(t) IO.Path.GetDirectoryName(t)

    Friend Shared Function InvokeSlot(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function

    Friend Shared Function Invoke(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function

    Friend Shared Function GetMessageText(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function

    Friend Shared Function Bind(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function

    Friend Shared Function Transform(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function
End Class

' Value to text.
Friend NotInheritable Class TextConverter

    Friend Shared ReadOnly TypeNameOp As Func(Of Object, Object) = Function(t) TypeName(t)
    Friend Shared ReadOnly AsText As Func(Of Object, Object) = Function(t) CStr(t)

    Friend Shared Function ToText(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function

    Friend Shared Function Invoke(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function

    Friend Shared Function Convert(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function

    Friend Shared Function Bind(ByVal t As Object, ByVal slot As Func(Of Object, Object)) As Object
        Return slot(t)
    End Function
End Class

