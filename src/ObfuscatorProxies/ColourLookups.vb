' Obfuscator proxies: each slot stands for one plain member access, and the class's methods run the slot
' they are handed, so `X.Bind(target, value, X.Slot)` does what `target.Member = value` did.

' Cursors.
Friend NotInheritable Class CursorLookup

    Friend Shared ReadOnly HandCursor As Func(Of Object) = Function() Cursors.Hand
    Friend Shared ReadOnly DefaultCursor As Func(Of Object) = Function() Cursors.Default
    Friend Shared ReadOnly IBeamCursor As Func(Of Object) = Function() Cursors.IBeam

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

' Colours.
Friend NotInheritable Class SystemColourLookup

    Friend Shared ReadOnly WindowColor As Func(Of Object) = Function() SystemColors.Window
    Friend Shared ReadOnly WindowTextColor As Func(Of Object) = Function() SystemColors.WindowText
    Friend Shared ReadOnly ControlColor As Func(Of Object) = Function() SystemColors.Control
    Friend Shared ReadOnly ControlTextColor As Func(Of Object) = Function() SystemColors.ControlText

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

' Colours; Lookup gives Entry1-3 the colours RegistrationForm means by them (Bind gives the ones KeyColumnMergeForm means).
Friend NotInheritable Class ColourTable

    Friend Shared ReadOnly Entry1 As Func(Of Object) = Function() SystemColors.ControlText
    Friend Shared ReadOnly Entry2 As Func(Of Object) = Function() SystemColors.Control
    Friend Shared ReadOnly Entry3 As Func(Of Object) = Function() SystemColors.Window
    Friend Shared ReadOnly WindowTextColor As Func(Of Object) = Function() SystemColors.WindowText
    Friend Shared ReadOnly ControlColor As Func(Of Object) = Function() SystemColors.Control
    Friend Shared ReadOnly ControlTextColor As Func(Of Object) = Function() SystemColors.ControlText
    Friend Shared ReadOnly WindowColor As Func(Of Object) = Function() SystemColors.Window
    Friend Shared ReadOnly GrayTextColor As Func(Of Object) = Function() SystemColors.GrayText
    Friend Shared ReadOnly RedColor As Func(Of Object) = Function() Color.Red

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
        {WindowTextColor, SystemColors.WindowText}, {ControlColor, SystemColors.Control}}

    Friend Shared Function Lookup(ByVal slot As Func(Of Object)) As Object
        Return LookupColors(slot)
    End Function
End Class

' Colours, and the hidden-string lookup under this name (forwarding to ResourceStrings.StringTable).
Friend NotInheritable Class ResourceLookup

    Friend Shared ReadOnly GrayTextColor As Func(Of Object) = Function() SystemColors.GrayText
    Friend Shared ReadOnly ControlTextColor As Func(Of Object) = Function() SystemColors.ControlText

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
