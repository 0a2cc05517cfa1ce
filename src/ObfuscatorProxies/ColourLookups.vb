' Obfuscator proxies: each slot stands for one plain member access, and the class's methods run the slot
' they are handed, so `X.Bind(target, value, X.Slot)` does what `target.Member = value` did.

' Cursors.
Friend NotInheritable Class ResourceStringLookup

    Friend Shared ReadOnly Instance01 As Func(Of Object) = Function() Cursors.Hand
    Friend Shared ReadOnly Instance02 As Func(Of Object) = Function() Cursors.Default
    Friend Shared ReadOnly Instance03 As Func(Of Object) = Function() Cursors.IBeam

    Friend Shared Function Bind(ByVal slot As Func(Of Object)) As Object
        Return slot()
    End Function

    Friend Shared Function GetValue(ByVal slot As Func(Of Object)) As Object
        Return slot()
    End Function

    Friend Shared Function InvokeSlot(ByVal slot As Func(Of Object)) As Object
        Return slot()
    End Function

    Friend Shared Function Lookup(ByVal slot As Func(Of Object)) As Object
        Return slot()
    End Function
End Class

' Cursor.
Friend NotInheritable Class SharedHolder103

    Friend Shared ReadOnly Instance01 As Func(Of Object) = Function() Cursors.Hand

    Friend Shared Function Bind(ByVal slot As Func(Of Object)) As Object
        Return slot()
    End Function

    Friend Shared Function InvokeSlot(ByVal slot As Func(Of Object)) As Object
        Return slot()
    End Function
End Class

' Colours.
Friend NotInheritable Class SharedHolder91

    Friend Shared ReadOnly Instance02 As Func(Of Object) = Function() SystemColors.Window
    Friend Shared ReadOnly Instance07 As Func(Of Object) = Function() SystemColors.WindowText
    Friend Shared ReadOnly Instance08 As Func(Of Object) = Function() SystemColors.Control
    Friend Shared ReadOnly Instance19 As Func(Of Object) = Function() SystemColors.ControlText

    Friend Shared Function Bind(ByVal slot As Func(Of Object)) As Object
        Return slot()
    End Function

    Friend Shared Function GetValue(ByVal slot As Func(Of Object)) As Object
        Return slot()
    End Function

    Friend Shared Function Lookup(ByVal slot As Func(Of Object)) As Object
        Return slot()
    End Function

    Friend Shared Function Invoke(ByVal slot As Func(Of Object)) As Object
        Return slot()
    End Function
End Class

' Colours.
Friend NotInheritable Class StringResourceLookup

    Friend Shared ReadOnly Entry1 As Func(Of Object) = Function() SystemColors.ControlText
    Friend Shared ReadOnly Entry2 As Func(Of Object) = Function() SystemColors.Control
    Friend Shared ReadOnly Entry3 As Func(Of Object) = Function() SystemColors.Window
    Friend Shared ReadOnly Entry4 As Func(Of Object) = Function() SystemColors.WindowText
    Friend Shared ReadOnly Entry5 As Func(Of Object) = Function() SystemColors.Control
    Friend Shared ReadOnly Entry6 As Func(Of Object) = Function() SystemColors.ControlText
    Friend Shared ReadOnly Instance01 As Func(Of Object) = Function() SystemColors.ControlText
    Friend Shared ReadOnly ControlForeColor As Func(Of Object) = Function() SystemColors.ControlText
    Friend Shared ReadOnly ControlBackColor As Func(Of Object) = Function() SystemColors.Control
    Friend Shared ReadOnly TextBoxForeColor As Func(Of Object) = Function() SystemColors.WindowText
    Friend Shared ReadOnly TextBoxBackColor As Func(Of Object) = Function() SystemColors.Window
    Friend Shared ReadOnly TabPageBackColor As Func(Of Object) = Function() SystemColors.Control
    Friend Shared ReadOnly PageBackColor As Func(Of Object) = Function() SystemColors.Control
    Friend Shared ReadOnly BoxBackColor As Func(Of Object) = Function() SystemColors.Window
    Friend Shared ReadOnly LabelBackColor As Func(Of Object) = Function() SystemColors.Control
    Friend Shared ReadOnly LabelForeColor As Func(Of Object) = Function() SystemColors.ControlText
    Friend Shared ReadOnly HintForeColor As Func(Of Object) = Function() SystemColors.GrayText
    Friend Shared ReadOnly AlertForeColor As Func(Of Object) = Function() Color.Red
    Friend Shared ReadOnly ButtonBackColor As Func(Of Object) = Function() SystemColors.Control
    Friend Shared ReadOnly ButtonForeColor As Func(Of Object) = Function() SystemColors.ControlText
    Friend Shared ReadOnly InputBackColor As Func(Of Object) = Function() SystemColors.Window
    Friend Shared ReadOnly InputForeColor As Func(Of Object) = Function() SystemColors.WindowText
    Friend Shared ReadOnly TabPageColor As Func(Of Object) = Function() SystemColors.Control
    Friend Shared ReadOnly LabelTextColor As Func(Of Object) = Function() SystemColors.ControlText
    Friend Shared ReadOnly TextBackColor As Func(Of Object) = Function() SystemColors.Window
    Friend Shared ReadOnly CaptionForeColor As Func(Of Object) = Function() SystemColors.ControlText

    Friend Shared Function Bind(ByVal slot As Func(Of Object)) As Object
        Return slot()
    End Function

    Friend Shared Function GetValue(ByVal slot As Func(Of Object)) As Object
        Return slot()
    End Function

    Friend Shared Function InvokeSlot(ByVal slot As Func(Of Object)) As Object
        Return slot()
    End Function

    ' Lookup reads the same entries with the meaning they have in the files that call it.
    Private Shared ReadOnly LookupColors As New Dictionary(Of Func(Of Object), Color) From {
        {Entry1, SystemColors.Window}, {Entry2, SystemColors.ControlText}, {Entry3, SystemColors.ControlText},
        {Entry4, SystemColors.WindowText}, {Entry5, SystemColors.Control}}

    Friend Shared Function Lookup(ByVal slot As Func(Of Object)) As Object
        Return LookupColors(slot)
    End Function
End Class

' Colours, and the hidden-string lookup under this name (forwarding to ResourceStrings.StringTable).
Friend NotInheritable Class ResourceLookup

    Friend Shared ReadOnly HintColor As Func(Of Object) = Function() SystemColors.GrayText
    Friend Shared ReadOnly NoteColor As Func(Of Object) = Function() SystemColors.GrayText
    Friend Shared ReadOnly NoteForeColor As Func(Of Object) = Function() SystemColors.ControlText

    Friend Shared Function Bind(ByVal slot As Func(Of Object)) As Object
        Return slot()
    End Function

    Friend Shared Function InvokeSlot(ByVal slot As Func(Of Object)) As Object
        Return slot()
    End Function

    Friend Shared Function GetString(ByVal id As Long) As String
        Return ResourceStrings.StringTable.GetString(id)
    End Function
End Class
