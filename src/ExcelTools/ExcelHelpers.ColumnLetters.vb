' Provides Excel helpers for converting between column letters and numbers, listing every column's
' letters, collecting the merged areas inside a range, and mapping an integer code to a stored
' label. The merged-cell search depends on Excel's application-wide FindFormat, which it clears
' and then sets to MergeCells before searching. The letter conversion is a right-to-left
' positional sum in base 26 that uses no zero digit.
Imports Microsoft.Office.Interop.Excel
Namespace ExcelTools
Partial Module ExcelHelpers
    ''' <summary>
    ''' Picks a label from consecutive ranges of a; a value matching no branch, such as anything
    ''' from 5590 to 5600 or below 1601, returns the empty string.
    ''' </summary>
    Private Function LookupLabel(ByVal a As Integer) As String
        Dim b As String = ""
        If a >= 1601 And a < 1637 Then
            b = DirectCast(GetStringResource(28288), String)
        ElseIf a >= 1637 And a < 1833 Then
            b = StringResources.LiteralTable.GetString(20776)
        ElseIf a >= 1833 And a < 2078 Then
            b = StringResources.LiteralTable.GetString(28294)
        ElseIf a >= 2078 And a < 2274 Then
            b = DirectCast(GetStringResource(22480), String)
        ElseIf a >= 2274 And a < 2302 Then
            b = StringResources.LiteralTable.GetString(28300)
        ElseIf a >= 2302 And a < 2433 Then
            b = DirectCast(GetStringResource(28306), String)
        ElseIf a >= 2433 And a < 2594 Then
            b = DirectCast(GetStringResource(28312), String)
        ElseIf a >= 2594 And a < 2787 Then
            b = StringResources.LiteralTable.GetString(8954)
        ElseIf a >= 2787 And a < 3106 Then
            b = StringResources.LiteralTable.GetString(9010)
        ElseIf a >= 3106 And a < 3212 Then
            b = DirectCast(GetStringResource(9028), String)
        ElseIf a >= 3212 And a < 3472 Then
            b = DirectCast(GetStringResource(9070), String)
        ElseIf a >= 3472 And a < 3635 Then
            b = StringResources.LiteralTable.GetString(9090)
        ElseIf a >= 3635 And a < 3722 Then
            b = DirectCast(GetStringResource(9150), String)
        ElseIf a >= 3722 And a < 3730 Then
            b = StringResources.LiteralTable.GetString(9170)
        ElseIf a >= 3730 And a < 3858 Then
            b = DirectCast(GetStringResource(28318), String)
        ElseIf a >= 3858 And a < 4027 Then
            b = StringResources.LiteralTable.GetString(28324)
        ElseIf a >= 4027 And a < 4086 Then
            b = DirectCast(GetStringResource(28330), String)
        ElseIf a >= 4086 And a < 4390 Then
            b = StringResources.LiteralTable.GetString(28336)
        ElseIf a >= 4390 And a < 4558 Then
            b = StringResources.LiteralTable.GetString(28342)
        ElseIf a >= 4558 And a < 4684 Then
            b = DirectCast(GetStringResource(28348), String)
        ElseIf a >= 4684 And a < 4925 Then
            b = StringResources.LiteralTable.GetString(28354)
        ElseIf a >= 4925 And a < 5249 Then
            b = StringResources.LiteralTable.GetString(28360)
        ElseIf a >= 5249 And a <= 5589 Then
            b = DirectCast(GetStringResource(28366), String)
        ElseIf a >= 5601 And a <= 8794 Then
            ' Takes one character from a stored string at position (first two digits − 56) × 94 +
            ' last two digits; for example, a = 5702 gives (57 − 56) × 94 + 2 = 96.
            b = Mid(StringResources.LiteralTable.GetString(28372), CInt((Val(Left(CStr(a), 2)) - 56) * 94 + Val(Right(CStr(a), 2))), 1)
        End If
        Return b
    End Function
    ''' <summary>
    ''' Returns Nothing for a Nothing range. Otherwise it returns each distinct merged area found,
    ''' or the entries collected so far if an exception occurs.
    ''' </summary>
    Public Function GetMergedCellAddresses(ByVal a As Range, Optional ByVal b As Boolean = False) As List(Of String)
        Dim e As New List(Of String)
        Dim g As String = ""
        Try
            If a Is Nothing Then
                Return Nothing
            End If
            Dim n As Worksheet = a.Parent
            ' A single-cell range is joined with the sheet's bottom-right cell so that the search
            ' covers more than one cell.
            If a.Rows.Count = 1 Then
                If a.Columns.Count = 1 Then
                    a = ExcelHost.ExcelHost.ExcelApp.Union(a, n.Cells(n.Rows.Count, n.Columns.Count))
                End If
            End If
            ' FindFormat is application-wide, so it is cleared first to stop earlier criteria from
            ' narrowing the search. It stays set to MergeCells after this method returns.
            ExcelHost.ExcelHost.ExcelApp.FindFormat.Clear()
            ExcelHost.ExcelHost.ExcelApp.FindFormat.MergeCells = True
            Dim r As Range = a
            ' Searching for an empty string with the format criteria enabled, the final argument,
            ' matches cells by their merge state rather than by their content.
            Dim x As Range = r.Find("", Type.Missing, Type.Missing, Type.Missing, Type.Missing, XlSearchDirection.xlNext, Type.Missing, Type.Missing, True)
            If x IsNot Nothing Then
                Dim y As String = x.Address
                Do
                    ' By default each entry is the merged area's relative address. When b is set,
                    ' an entry instead joins two properties of the area's top-left cell, read by
                    ' name, with its row count and column count.
                    If b = False Then
                        g = x.MergeArea.Address(False, False)
                    Else
                        g = CallByName(x.MergeArea.Cells(1), StringResources.LiteralTable.GetString(14832), CallType.Get) & StringResources.LiteralTable.GetString(22304) & CallByName(x.MergeArea.Cells(1), StringResources.LiteralTable.GetString(28090), CallType.Get) & StringResources.LiteralTable.GetString(22304) & x.MergeArea.Rows.Count & StringResources.LiteralTable.GetString(22304) & x.MergeArea.Columns.Count
                    End If
                    ' Every cell of a merged area can be a match, so duplicate entries are
                    ' skipped.
                    If Not e.Contains(g) Then
                        e.Add(g)
                    End If
                    x = r.Find("", x, Type.Missing, Type.Missing, Type.Missing, XlSearchDirection.xlNext, Type.Missing, Type.Missing, True)
                Loop While x IsNot Nothing AndAlso x.Address <> y
            End If
            r = Nothing
        Catch ex As Exception
            ExcelHost.AddinGlobals.RestoreExcelState()
        End Try
        Return e
    End Function
    ''' <summary>
    ''' When useDefault is set, returns a stored string. Otherwise it builds the letters for columns
    ''' 1 to 16384, joined by a stored separator. Exceptions are swallowed.
    ''' </summary>
    Public Function GetAllColumnLetters(Optional ByVal useDefault As Boolean = True) As String
        Dim result As String = ""
        Dim letters As String = ""
        Dim letter As String = ""
        Try
            If useDefault Then
                result = DirectCast(GetStringResource(34392), String)
            Else
                Dim lastColumn As Integer = 16384
                Dim col As Integer = 1
                Do While col <= lastColumn
                    letter = ColumnNumberToLetters(col)
                    letters = letters & letter & DirectCast(GetStringResource(15874), String)
                    col = col + 1
                Loop
                ' Dropping the final character removes the trailing separator when the separator
                ' is one character long.
                result = Left(letters, Len(letters) - 1)
            End If
        Catch ex As Exception
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Reads the letters from right to left, multiplying each letter's value (A = 1 … Z = 26) by a
    ''' place weight that grows by a factor of 26. For example, "AB" gives 2 × 1 + 1 × 26 = 28.
    ''' </summary>
    Public Function ColumnLettersToNumber(ByVal a As String) As Integer
        Dim b As Integer
        Try
            ' Returns 0 for an empty or null string and for any character that is not a letter.
            If String.IsNullOrEmpty(a) Then
                Return 0
            End If
            a = UCase(a)
            Dim c As Integer = 1
            Dim d As Integer = a.Length
            Do While d > 0
                Dim g As Integer = AscW(a.Chars(d - 1))
                If g >= &H41 AndAlso g <= &H5A Then
                    b += (g - &H40) * c
                    c *= 26
                Else
                    Return 0
                End If
                d -= 1
            Loop
        Catch errobj As Exception
        End Try
        Return b
    End Function
End Module
End Namespace
