Namespace EXCEL必备工具箱
    Partial Public Class AmountTextToNumberForm
        Inherits Form

        Private Function ParseUnitNumber(ByVal a As String) As String
            Dim total As Double = 0
            Dim digits As String
            Dim unitValue As String
            Dim ch As String
            Dim isUnit As Boolean
            Dim lastTotal As Double
            Dim truncated As Double
            Dim textLength As Integer
            Dim position As Integer

            Try
                textLength = Len(a)
                If textLength = 0 Then
                    Return "0"
                End If

                digits = ""
                For position = 1 To textLength
                    ch = Mid(a, position, 1)
                    unitValue = ReadWorkbookValue(ch, isUnit)
                    If Not isUnit Then
                        digits = digits & unitValue
                        If position = textLength Then
                            ' Digits after the last unit are only counted here, when the text ends
                            ' on a non-unit character.
                            total = total + Val(digits)
                        End If
                    Else
                        If ch = ResourceStrings.StringTable.GetString(10498) Or ch = ResourceStrings.StringTable.GetString(10504) Or ch = CStr(GetResourceString(100954)) Then
                            If ch = CStr(GetResourceString(10498)) Then
                                total = (total + Val(digits)) * Val(unitValue)
                                ' Later groups that use the other two units are added on top of
                                ' this saved value rather than on top of the running total.
                                lastTotal = total
                            Else
                                ' Only the first 8 characters of the text of the part of the
                                ' running total above lastTotal are kept, so 123456789 becomes
                                ' 12345678 before it is scaled and added to lastTotal.
                                truncated = Val(Strings.Left(CStr(total - lastTotal + Val(digits)), 8))
                                total = lastTotal + truncated * Val(unitValue)
                            End If
                        Else
                            If digits = "" Then
                                ' A unit with no digits before it uses a default count taken from
                                ' the resources.
                                digits = CStr(GetResourceString(64858))
                            End If
                            total = total + Val(digits) * Val(unitValue)
                        End If
                        digits = ""
                    End If
                Next position
            Catch ex As Exception
            End Try

            ' This is also reached after any exception, so a failure partway through returns the
            ' total built so far.
            Return CStr(total)
        End Function

    End Class
End Namespace
