' Turns comma-separated column lists into other forms for the active Excel worksheet, and guesses
' a text file's encoding. One function merges runs of consecutive numbers into "first:last"
' ranges. Two others read the active sheet through the shared application object, widening letter
' ranges into single column letters or into column numbers. The encoding check reads the whole
' file and tries UTF-8 validation first, then UTF-16 byte order marks.
Namespace App.RomanNumerals
Partial Module DigitChecker

    ''' <summary>
    ''' Despite the name, this merges runs instead of expanding them, by comparing each number with
    ''' the end of the last segment built so far: "1,2,3,5" gives "1", then "1:2", then "1:3", then
    ''' "1:3,5". Empty parts, such as those from doubled commas, are skipped.
    ''' </summary>
    Public Function ExpandColumnSpec(spec As String) As String
        Dim result As String
        Dim output As String = ""
        Dim lastPart As String = "" '上一个列名
        Dim pos As Integer = 0
        If spec = "" Or spec = "," Then
            result = ""
            Return result
        End If
        Dim parts() As String = spec.Split(","c)
        Dim upper As Integer = parts.Length - 1
        For i As Integer = 0 To upper
            If parts(i) <> "" Then
                ' The last segment of output is whatever follows its final comma, or all of output
                ' when it has no comma.
                lastPart = output
                pos = InStrRev(lastPart, ",", -1, CompareMethod.Binary)
                If pos > 0 Then
                    lastPart = Right(lastPart, Len(lastPart) - pos)
                End If
                If InStr(lastPart, ":", CompareMethod.Binary) = 0 Then
                    If lastPart = "" Then
                        output = parts(i)
                    ElseIf Val(parts(i)) <> Val(lastPart) + 1 Then
                        output = output & "," & parts(i)
                    Else
                        output = output & ":" & parts(i)
                    End If
                Else
                    ' A segment that is already a range is compared by its end value, so "1:2" is
                    ' checked against 2.
                    lastPart = Right(lastPart, Len(lastPart) - InStr(lastPart, ":", CompareMethod.Binary))
                    If Val(parts(i)) <> Val(lastPart) + 1 Then
                        output = output & "," & parts(i)
                    Else
                        ' Extending a range rewrites only the text after its final colon, so "1:2"
                        ' becomes "1:3".
                        pos = InStrRev(output, ":", -1, CompareMethod.Binary)
                        output = Left(output, pos) & parts(i)
                    End If
                End If
            End If
        Next
        result = output
        Return result
    End Function

    ''' <summary>
    ''' Widens each range part such as "B:D" into its single columns, giving "B,C,D". Parts without
    ''' a colon are copied as they stand, and the order of the parts is kept.
    ''' </summary>
    Public Function ReadActiveSheetColumns(spec As String) As String
        Dim result As String
        If spec = "" Then
            result = ""
            Return result
        End If
        Dim output As String = ""
        Dim column As String = ""
        Dim sheet As Microsoft.Office.Interop.Excel.Worksheet = AppContext.AppContext.app.ActiveSheet
        Dim parts() As String = spec.Split(","c)
        Dim upper As Integer = parts.Length - 1
        For i As Integer = 0 To upper
            column = parts(i)
            If column <> "" Then '该值表示所属列
                If InStr(column, ":", CompareMethod.Binary) <> 0 Then
                    For Each cell As Microsoft.Office.Interop.Excel.Range In sheet.Columns(column)
                        ' A whole column's A1 address has the form "C:C", so the text before the
                        ' colon is its letter.
                        column = cell.Address(False, False, Microsoft.Office.Interop.Excel.XlReferenceStyle.xlA1)
                        column = Left(column, InStr(column, ":", CompareMethod.Binary) - 1)
                        If output <> "" Then
                            output = output & "," & column
                        Else
                            output = column
                        End If
                    Next
                ElseIf output <> "" Then
                    output = output & "," & column
                Else
                    output = column
                End If
            End If
        Next
        result = output
        Return result
    End Function

    ''' <summary>
    ''' Like ReadActiveSheetColumns, but it yields column numbers and drops excludedColumn: "B:D,F"
    ''' with excludedColumn 3 gives "2,4,6".
    ''' </summary>
    Public Function FindColumnByHeader(spec As String, Optional excludedColumn As Integer = 0) As String
        Dim result As String
        If spec = "" Then
            result = ""
            Return result
        End If
        Dim output As String = ""
        Dim column As String = ""
        Dim columnNumber As Integer
        Dim sheet As Microsoft.Office.Interop.Excel.Worksheet = AppContext.AppContext.app.ActiveSheet
        Dim parts() As String = spec.Split(","c)
        Dim upper As Integer = parts.Length - 1
        For i As Integer = 0 To upper
            column = parts(i)
            If column <> "" Then '该值表示所属列
                If InStr(column, ":", CompareMethod.Binary) <> 0 Then
                    For Each cell As Microsoft.Office.Interop.Excel.Range In sheet.Columns(column)
                        columnNumber = cell.Column
                        ' Column numbers start at 1, so the default of 0 never excludes anything.
                        If columnNumber <> excludedColumn Then
                            If output <> "" Then
                                output = output & "," & CStr(columnNumber)
                            Else
                                output = CStr(columnNumber)
                            End If
                        End If
                    Next
                Else
                    columnNumber = CInt(sheet.Columns(column).Column)
                    If columnNumber <> excludedColumn Then
                        If output <> "" Then
                            output = output & "," & CStr(columnNumber)
                        Else
                            output = CStr(columnNumber)
                        End If
                    End If
                End If
            End If
        Next
        result = output
        Return result
    End Function


    '获取文件编码
    Public Function GetFileEncoding(path As String) As System.Text.Encoding
        ' This value is returned when no test matches and also when reading throws, since the
        ' catch only reports the error.
        Dim encoding As System.Text.Encoding = System.Text.Encoding.Default
        Try
            Using stream As New System.IO.FileStream(path, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            Using reader As New System.IO.BinaryReader(stream)
            Dim bytes As Byte()
            bytes = reader.ReadBytes(CInt(stream.Length))
            ' Or and And here evaluate every operand, so bytes(0) to bytes(2) are always read. A
            ' file shorter than three bytes throws into the catch and gets the default. A file
            ' that is pure ASCII passes the UTF-8 test.
            If IsValidUtf8(bytes) Or bytes(0) = 239 And bytes(1) = 187 And bytes(2) = 191 Then
                encoding = System.Text.Encoding.UTF8
            ElseIf bytes(0) = 254 And bytes(1) = 255 Then
                encoding = System.Text.Encoding.BigEndianUnicode
            ElseIf bytes(0) = 255 And bytes(1) = 254 Then
                encoding = System.Text.Encoding.Unicode
            End If
            reader.Close()
            reader.Dispose()
            stream.Close()
            stream.Dispose()
            End Using
            End Using
        Catch ex As Exception
            AppContext.AddinGlobals.ReportError()
        End Try
        Return encoding
    End Function

    ''' <summary>
    ''' The variable count holds how many bytes of the current multi-byte sequence are still
    ''' expected, plus one, so 1 means the next byte starts a new character.
    ''' </summary>
    Private Function IsValidUtf8(ByRef bytes As Byte()) As Boolean
        Dim result As Boolean
        Dim count As Integer = 1 'UTF8中有效字节的数量
        Dim current As Byte = 0
        Dim upper As Integer = bytes.Length - 1
        For i As Integer = 0 To upper
            current = bytes(i)
            If count = 1 Then
                If current >= &H80 Then
                    ' The leading one bits of a lead byte give the sequence length: for 0xE4, that
                    ' is 11100100, the loop stops at count 3, so two continuation bytes must
                    ' follow.
                    current <<= 1
                    While (current And &H80) <> 0
                        count += 1
                        current <<= 1
                    End While
                    ' A count of 1 here means the lead byte has the form 10xxxxxx, which is a
                    ' stray continuation byte. Any lead byte with more than six leading ones is
                    ' also rejected.
                    If count = 1 Or count > 6 Then
                        result = False
                        Return result
                    End If
                End If
            Else
                ' Each continuation byte must have the form 10xxxxxx.
                If (current And &HC0) <> &H80 Then
                    result = False
                    Return result
                End If
                count -= 1
            End If
        Next
        ' A sequence cut off at the end of the data throws instead of returning False. In
        ' GetFileEncoding, that lands in the catch.
        If count > 1 Then
            Throw New Exception("Not Well Formed UTF-8")
        End If
        result = True
        Return result
    End Function

End Module
End Namespace
