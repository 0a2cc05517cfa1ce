Namespace EXCEL必备工具箱
    Partial Public Class AmountTextToNumberForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Maps the first character of text to a setting text and sets flag to mark the special
        ''' kind. Callers must not rely on flag when text is empty, because flag is then left as the
        ''' caller passed it.
        ''' </summary>
        Friend Shared Function ReadWorkbookValue(ByVal text As String, ByRef flag As Boolean) As String
            Dim result As String = ""
            Try
                ' Empty input returns "0" at once, so it never reaches the lookup or the fallback
                ' to "".
                If Len(text) = 0 Then
                    Return "0"
                End If
                Dim firstChar As String = Strings.Left(text, 1)
                ' Case lists are tested top to bottom, so a character appearing in two lists takes
                ' the first match.
                Select Case firstChar
                    Case ResourceStrings.StringTable.GetString(64438), ResourceStrings.StringTable.GetString(101022), ResourceStrings.StringTable.GetString(101028)
                        result = ResourceStrings.StringTable.GetString(99878)
                        flag = False
                    Case ResourceStrings.StringTable.GetString(64462), ResourceStrings.StringTable.GetString(101052)
                        result = ResourceStrings.StringTable.GetString(101058)
                        flag = True
                    Case ResourceStrings.StringTable.GetString(10504), ResourceStrings.StringTable.GetString(100954)
                        result = ResourceStrings.StringTable.GetString(101076)
                        flag = True
                    Case ResourceStrings.StringTable.GetString(101046), ResourceStrings.StringTable.GetString(64456)
                        result = ResourceStrings.StringTable.GetString(99896)
                        flag = False
                    Case ResourceStrings.StringTable.GetString(10498)
                        ' CStr of this whole-number Double gives "100000000", with no decimal
                        ' part.
                        result = CStr(100000000.0)
                        flag = True
                    Case ResourceStrings.StringTable.GetString(100980), ResourceStrings.StringTable.GetString(10516)
                        result = ResourceStrings.StringTable.GetString(21820)
                        flag = False
                    Case ResourceStrings.StringTable.GetString(100986), ResourceStrings.StringTable.GetString(64408)
                        result = ResourceStrings.StringTable.GetString(64858)
                        flag = False
                    Case ResourceStrings.StringTable.GetString(100992), ResourceStrings.StringTable.GetString(64414), ResourceStrings.StringTable.GetString(100998)
                        result = ResourceStrings.StringTable.GetString(30144)
                        flag = False
                    Case ResourceStrings.StringTable.GetString(101040), ResourceStrings.StringTable.GetString(64450)
                        result = ResourceStrings.StringTable.GetString(99890)
                        flag = False
                    Case ResourceStrings.StringTable.GetString(101016), ResourceStrings.StringTable.GetString(64432)
                        result = ResourceStrings.StringTable.GetString(99872)
                        flag = False
                    Case ResourceStrings.StringTable.GetString(64420), ResourceStrings.StringTable.GetString(101004)
                        result = ResourceStrings.StringTable.GetString(99860)
                        flag = False
                    Case ResourceStrings.StringTable.GetString(100942), ResourceStrings.StringTable.GetString(100948)
                        result = ResourceStrings.StringTable.GetString(64864)
                        flag = True
                    Case ResourceStrings.StringTable.GetString(64426), ResourceStrings.StringTable.GetString(101010)
                        result = ResourceStrings.StringTable.GetString(99866)
                        flag = False
                    Case ResourceStrings.StringTable.GetString(100936), ResourceStrings.StringTable.GetString(100930)
                        result = ResourceStrings.StringTable.GetString(101066)
                        flag = True
                    Case ResourceStrings.StringTable.GetString(64444), ResourceStrings.StringTable.GetString(101034)
                        result = ResourceStrings.StringTable.GetString(99884)
                        flag = False
                    ' Characters found in the allowed set pass through unchanged, and anything
                    ' else gives "". In both cases flag is False.
                    Case Else
                        If ResourceStrings.StringTable.GetString(101090).Contains(firstChar) Then
                            result = firstChar
                        Else
                            result = ""
                        End If
                        flag = False
                End Select
            Catch ex As Exception
                ' After the error is reported, result is returned as it stood when the failure
                ' happened, usually "". Flag may then keep the caller's value.
                AppContext.ErrorReporter.ReportError()
            End Try
            Return result
        End Function
    End Class
End Namespace
