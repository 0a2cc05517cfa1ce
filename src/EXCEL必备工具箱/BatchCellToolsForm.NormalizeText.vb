Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class BatchCellToolsForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Replaces each run of numeral characters with its evaluated value and copies every other
        ''' character unchanged.
        ''' </summary>
        Private Function NormalizeText(ByVal text As String) As String
            Dim result As String
            Dim ch As String
            Dim converted As String
            Dim index As Integer
            Dim length As Integer
            Dim startPos As Integer
            Dim endPos As Integer
            result = ""
            ch = ""
            converted = ""
            If text <> "" Then
                Try
                    Dim numeralChars As String = CStr(GetResourceString(670998))
                    text = text.Replace(ResourceStrings.StringTable.GetString(21820), ResourceStrings.StringTable.GetString(10516))
                    startPos = 0
                    endPos = 0
                    ' A single character is either converted whole or returned as it is.
                    If Len(text) = 1 Then
                        If numeralChars.Contains(text) Then
                            result = EvaluateExpression(text)
                        Else
                            result = text
                        End If
                    Else
                        length = Len(text)
                        For index = 1 To length
                            ch = Mid(text, index, 1)
                            If numeralChars.Contains(ch) Then
                                If startPos = 0 Then
                                    startPos = index
                                End If
                                ' A run that reaches the end of the text has no following
                                ' character to close it, so it is converted here.
                                If index = Len(text) Then
                                    endPos = index
                                    converted = EvaluateExpression(Mid(text, startPos, endPos - startPos + 1))
                                    result = result & converted
                                End If
                            Else
                                If index > 1 Then
                                    If startPos > 0 Then
                                        endPos = index - 1
                                        converted = EvaluateExpression(Mid(text, startPos, endPos - startPos + 1))
                                        result = result & converted
                                        startPos = 0
                                        endPos = 0
                                    End If
                                End If
                                result = result & ch
                            End If
                        Next
                    End If
                Catch ex As Exception
                    ' On an error the text converted so far is returned and the rest of the input
                    ' is dropped.
                    AddinGlobals.RestoreExcelState()
                End Try
                Return result
            Else
                Return ""
            End If
        End Function

        Private Sub ProcessRangeText(ByRef cell As Excel.Range, ByVal mapCharacters As Boolean)
            Dim cellValue As Object
            Dim original As String
            Dim ch As String
            Dim newText As String
            Dim index As Integer
            Dim length As Integer
            Dim changed As Boolean
            Dim sourceChars As String
            Dim targetChars As String
            cellValue = cell.Value
            ' Empty cells are left untouched.
            If cellValue IsNot Nothing Then
                original = CStr(cellValue)
                ch = ""
                newText = ""
                If original <> "" Then
                    changed = False
                    sourceChars = ResourceStrings.StringTable.GetString(64190)
                    targetChars = ResourceStrings.StringTable.GetString(671060)
                    Try
                        If mapCharacters Then
                            length = Len(original)
                            For index = 1 To length
                                ch = Mid(original, index, 1)
                                If sourceChars.Contains(ch) Then
                                    changed = True
                                    ' The replacement is the character at the same position in
                                    ' targetChars. InStr finds the first match, so a repeated
                                    ' source character always maps to its first position.
                                    ch = Mid(targetChars, InStr(sourceChars, ch), 1)
                                End If
                                newText = newText & ch
                            Next
                        Else
                            newText = NormalizeText(original)
                            If newText <> original Then
                                changed = True
                            End If
                        End If
                        ' The cell is written only when the text differs, so unchanged cells are
                        ' never rewritten.
                        If changed Then
                            cell.Value = Validation.ExcelHelper.ReadCellValue(newText, True, False)
                        End If
                    Catch ex As Exception
                        AppContext.ErrorReporter.ReportError()
                    End Try
                End If
            End If
        End Sub

        ''' <summary>
        ''' Turns one run of numeral characters into a number. ClassifyInput gives each character's
        ''' value and says whether it is a unit.
        ''' </summary>
        Private Function EvaluateExpression(ByVal text As String) As String
            Dim ch As String
            Dim lastLarge As Double
            Dim isUnit As Boolean
            Dim count As Integer
            Dim index As Integer
            Dim part As String
            Dim digits As String
            Dim value As Double
            Dim portion As Double
            Dim length As Integer
            value = 0
            Try
                length = Len(text)
                If length = 0 Then
                    Return CStr(0)
                End If
                digits = ""
                count = length
                For index = 1 To count
                    ch = Mid(text, index, 1)
                    part = ClassifyInput(ch, isUnit)
                    If isUnit Then
                        If CStr(GetResourceString(10498)) = ch Or ResourceStrings.StringTable.GetString(10504) = ch Or ResourceStrings.StringTable.GetString(100954) = ch Then
                            If ch = ResourceStrings.StringTable.GetString(10498) Then
                                ' Pending digits join the running total before the multiply, and
                                ' the product becomes the base that later large units add to.
                                value = (value + If(digits = "", 0, CDbl(digits))) * CDbl(part)
                                lastLarge = value
                            Else
                                ' Only the last 8 characters of the running total are kept. This
                                ' scales just the amount counted since the previous large unit,
                                ' without what lastLarge already holds. For example, "123456789"
                                ' becomes 23456789.
                                portion = CDbl(Strings.Right(CStr(value + If(digits = "", 0, CDbl(digits))), 8))
                                value = lastLarge + portion * CDbl(part)
                            End If
                        Else
                            ' A unit with no digits before it uses a default count from the string
                            ' table.
                            If digits = "" Then
                                digits = ResourceStrings.StringTable.GetString(64858)
                            End If
                            value += CDbl(digits) * CDbl(part)
                        End If
                        digits = ""
                    Else
                        digits = digits & part
                        ' Trailing digits with no unit after them are added as plain units.
                        If index = length Then
                            value += CDbl(digits)
                        End If
                    End If
                Next
            Catch ex As Exception
                ' On an error the run is returned as it was given.
                AddinGlobals.RestoreExcelState()
                Return text
            End Try
            Return CStr(value)
        End Function

    End Class
End Namespace
