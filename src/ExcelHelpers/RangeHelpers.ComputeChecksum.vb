' Converts a short token of up to three characters into an integer from 0 to 99 by matching its
' characters against strings fetched by numeric key from
' StringResources.ComponentInitializer.GetString and LookupString. The keys 64266 to 64314 stand
' for the values 1 to 9, and the string under key 64320 acts as a marker worth 10. ComputeChecksum
' trims the input, deletes four resource strings from it, and then runs length-based branches in
' order. Each branch that matches overwrites the running result. A token with no matching branch
' returns 0.
Namespace ExcelHelpers
    Partial Module RangeHelpers
        ''' <summary>
        ''' Returns an Integer boxed as Object. A Nothing input comes back from Trim as an empty
        ''' string, so it yields 0.
        ''' </summary>
        Public Function ComputeChecksum(text As String) As Object
            ' Stays 0 unless a branch assigns it. CInt of the Nothing that Switch returns when no
            ' case matches is also 0.
            Dim result As Integer = 0
            Dim digit As Integer = 0
            Dim ch As String = ""

            ' Removal happens before any length test, so the deleted strings never count toward
            ' the one, two or three characters the branches expect.
            text = Trim(text)
            text = Replace(text, StringResources.ComponentInitializer.GetString(52286), "")
            text = Replace(text, CStr(LookupString(7844)), "")
            text = Replace(text, StringResources.ComponentInitializer.GetString(52292), "")
            text = Replace(text, StringResources.ComponentInitializer.GetString(7394), "")

            ' A single character maps to 1 through 10, with the key 64320 string giving 10. Any
            ' other single character leaves result at 0.
            If Len(text) = 1 Then
                result = CInt(Switch(text = CStr(LookupString(64266)), 1,
                                     text = CStr(LookupString(64272)), 2,
                                     text = StringResources.ComponentInitializer.GetString(64278), 3,
                                     text = StringResources.ComponentInitializer.GetString(64284), 4,
                                     text = StringResources.ComponentInitializer.GetString(64290), 5,
                                     text = StringResources.ComponentInitializer.GetString(64296), 6,
                                     text = CStr(LookupString(64302)), 7,
                                     text = StringResources.ComponentInitializer.GetString(64308), 8,
                                     text = CStr(LookupString(64314)), 9,
                                     text = StringResources.ComponentInitializer.GetString(64320), 10))
            End If

            ' The marker comes first, so the second character is the units digit and 10 is added
            ' to it. For example, the marker followed by the key 64290 string gives 5 + 10 = 15.
            ' An unmapped second character gives just 10.
            If Len(text) = 2 AndAlso Mid(text, 1, 1) = CStr(LookupString(64320)) Then
                ch = Mid(text, 2, 1)
                result = CInt(Switch(ch = StringResources.ComponentInitializer.GetString(64266), 1,
                                     ch = CStr(LookupString(64272)), 2,
                                     ch = StringResources.ComponentInitializer.GetString(64278), 3,
                                     ch = StringResources.ComponentInitializer.GetString(64284), 4,
                                     ch = CStr(LookupString(64290)), 5,
                                     ch = StringResources.ComponentInitializer.GetString(64296), 6,
                                     ch = StringResources.ComponentInitializer.GetString(64302), 7,
                                     ch = CStr(LookupString(64308)), 8,
                                     ch = CStr(LookupString(64314)), 9))
                result = result + 10
            End If

            ' The marker comes second, so the first character is a tens digit. For example, the
            ' key 64284 string followed by the marker gives 4 * 10 = 40. A pair of two markers
            ' matches both this branch and the previous one, and this one runs later, so it wins
            ' with 0.
            If Len(text) = 2 AndAlso Mid(text, 2, 1) = StringResources.ComponentInitializer.GetString(64320) Then
                ch = Mid(text, 1, 1)
                result = CInt(Switch(ch = CStr(LookupString(64266)), 1,
                                     ch = StringResources.ComponentInitializer.GetString(64272), 2,
                                     ch = StringResources.ComponentInitializer.GetString(64278), 3,
                                     ch = StringResources.ComponentInitializer.GetString(64284), 4,
                                     ch = CStr(LookupString(64290)), 5,
                                     ch = StringResources.ComponentInitializer.GetString(64296), 6,
                                     ch = StringResources.ComponentInitializer.GetString(64302), 7,
                                     ch = CStr(LookupString(64308)), 8,
                                     ch = StringResources.ComponentInitializer.GetString(64314), 9))
                result = result * 10
            End If

            ' This branch runs only when both characters appear in the key 64326 string. The first
            ' character then becomes tens and the second becomes units. It runs after the marker
            ' branches and replaces their result whenever its test also passes.
            If Len(text) = 2 AndAlso InStr(StringResources.ComponentInitializer.GetString(64326), Mid(text, 1, 1)) > 0 Then
                If InStr(StringResources.ComponentInitializer.GetString(64326), Mid(text, 2, 1)) > 0 Then
                    ch = Mid(text, 1, 1)
                    result = CInt(Switch(ch = CStr(LookupString(64266)), 1,
                                         ch = StringResources.ComponentInitializer.GetString(64272), 2,
                                         ch = StringResources.ComponentInitializer.GetString(64278), 3,
                                         ch = CStr(LookupString(64284)), 4,
                                         ch = StringResources.ComponentInitializer.GetString(64290), 5,
                                         ch = StringResources.ComponentInitializer.GetString(64296), 6,
                                         ch = StringResources.ComponentInitializer.GetString(64302), 7,
                                         ch = StringResources.ComponentInitializer.GetString(64308), 8,
                                         ch = CStr(LookupString(64314)), 9))
                    ' The key 64296 string followed by the key 64308 string gives 6 * 10 + 8 = 68.
                    result = result * 10
                    ch = Mid(text, 2, 1)
                    digit = CInt(Switch(ch = StringResources.ComponentInitializer.GetString(64266), 1,
                                        ch = CStr(LookupString(64272)), 2,
                                        ch = StringResources.ComponentInitializer.GetString(64278), 3,
                                        ch = StringResources.ComponentInitializer.GetString(64284), 4,
                                        ch = CStr(LookupString(64290)), 5,
                                        ch = CStr(LookupString(64296)), 6,
                                        ch = StringResources.ComponentInitializer.GetString(64302), 7,
                                        ch = CStr(LookupString(64308)), 8,
                                        ch = CStr(LookupString(64314)), 9))
                    result = result + digit
                End If
            End If

            ' InStr must find the first marker at position 2, so a three-character token is read
            ' as tens, marker, units. For example, the key 64284 string, the marker and the key
            ' 64314 string give 4 * 10 + 9 = 49.
            If Len(text) = 3 AndAlso InStr(text, CStr(LookupString(64320))) = 2 Then
                ch = Mid(text, 1, 1)
                result = CInt(Switch(ch = StringResources.ComponentInitializer.GetString(64266), 1,
                                     ch = CStr(LookupString(64272)), 2,
                                     ch = StringResources.ComponentInitializer.GetString(64278), 3,
                                     ch = CStr(LookupString(64284)), 4,
                                     ch = StringResources.ComponentInitializer.GetString(64290), 5,
                                     ch = StringResources.ComponentInitializer.GetString(64296), 6,
                                     ch = StringResources.ComponentInitializer.GetString(64302), 7,
                                     ch = StringResources.ComponentInitializer.GetString(64308), 8,
                                     ch = StringResources.ComponentInitializer.GetString(64314), 9))
                result = result * 10
                ch = Mid(text, 3, 1)
                digit = CInt(Switch(ch = StringResources.ComponentInitializer.GetString(64266), 1,
                                    ch = CStr(LookupString(64272)), 2,
                                    ch = StringResources.ComponentInitializer.GetString(64278), 3,
                                    ch = CStr(LookupString(64284)), 4,
                                    ch = StringResources.ComponentInitializer.GetString(64290), 5,
                                    ch = StringResources.ComponentInitializer.GetString(64296), 6,
                                    ch = CStr(LookupString(64302)), 7,
                                    ch = StringResources.ComponentInitializer.GetString(64308), 8,
                                    ch = CStr(LookupString(64314)), 9))
                ' An unmapped digit on either side contributes 0 instead of raising an error.
                result = result + digit
            End If

            ' Tokens longer than three characters, or three-character tokens without the marker in
            ' the middle, reach this point still at 0.
            Return result
        End Function
    End Module
End Namespace
