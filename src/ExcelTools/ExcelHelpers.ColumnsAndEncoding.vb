' Converts comma-separated column lists for the active worksheet between run, address and number
' forms, and guesses a text file's encoding. ParseColumnList merges consecutive numbers into runs
' joined by the separator from GetStringResource(14842). ReadColumnsText and FindColumnHeader
' expand any item containing that separator into one entry per sheet column. DetectFileEncoding
' reads the whole file and calls IsValidUtf8; when IsValidUtf8 throws, the exception reaches
' DetectFileEncoding's Catch.
Imports System.IO
Imports System.Text
Imports Microsoft.Office.Interop.Excel

Namespace ExcelTools
Partial Module ExcelHelpers

    ''' <summary>
    ''' Each new number is compared with the end value of the last comma entry: it extends that
    ''' entry if exactly one greater, otherwise it is appended after a comma. Writing the separator
    ''' as S, "1,2,3,5" gives "1S3,5", while "3,2" and "2,2" stay as they are, and empty parts are
    ''' skipped.
    ''' </summary>
    Public Function ParseColumnList(ByVal numbers As String) As String
        Dim result As String = ""
        Dim last As String = ""
        Dim pos As Integer = 0
        If numbers = "" Or numbers = "," Then
            Return ""
        End If

        Dim parts() As String
        parts = numbers.Split(",")
        For i As Integer = 0 To parts.Length - 1
            If parts(i) <> "" Then
                ' Isolates the text after the final comma of result, which is the current entry,
                ' so its end value decides whether parts(i) continues it.
                last = result
                pos = InStrRev(last, ",")
                If pos > 0 Then
                    last = Right(last, Len(last) - pos)
                End If

                If InStr(last, CStr(GetStringResource(14842))) <> 0 Then
                    ' An entry already holding S is a run, and its end value is the text after S.
                    ' A continuation replaces that end instead of adding a second S.
                    last = Right(last, Len(last) - InStr(last, CStr(GetStringResource(14842))))
                    If CDbl(parts(i)) <> CDbl(last) + 1 Then
                        result = result & "," & parts(i)
                    Else
                        pos = InStrRev(result, CStr(GetStringResource(14842)))
                        result = Left(result, pos) & parts(i)
                    End If
                ElseIf last = "" Then
                    ' last is empty only while result is still empty, so the first non-empty part
                    ' starts the list.
                    result = parts(i)
                ElseIf CDbl(parts(i)) <> CDbl(last) + 1 Then
                    result = result & "," & parts(i)
                Else
                    ' A single number followed by its successor becomes a two-value run such as
                    ' "4S5".
                    result = result & CStr(GetStringResource(14842)) & parts(i)
                End If
            End If
        Next

        Return result
    End Function

    ''' <summary>
    ''' Items without S are kept unchanged. Items with S are expanded by walking
    ''' sheet.Columns(item), taking each column's relative address up to its first S, so a span
    ''' yields one comma entry per column in sheet order.
    ''' </summary>
    Public Function ReadColumnsText(ByVal columns As String) As String
        If columns = "" Then
            Return ""
        End If

        Dim result As String = ""
        Dim item As String = ""
        Dim sheet As Worksheet = ExcelHost.Application.ActiveSheet
        Dim parts() As String
        parts = columns.Split(",")
        For i As Integer = 0 To parts.Length - 1
            item = parts(i)
            If item <> "" Then
                If InStr(item, CStr(GetStringResource(14842))) <> 0 Then
                    For Each column As Range In sheet.Columns(item)
                        item = column.Address(False, False)
                        item = Left(item, InStr(item, CStr(GetStringResource(14842))) - 1)
                        If result = "" Then
                            result = item
                        Else
                            result = result & "," & item
                        End If
                    Next
                ElseIf result <> "" Then
                    result = result & "," & item
                Else
                    result = item
                End If
            End If
        Next

        Return result
    End Function

    '获得工作表的列号(列数为阿拉伯数字)
    Public Function FindColumnHeader(ByVal columns As String, Optional ByVal lie As Integer = 0) As String
        If columns = "" Then
            Return ""
        End If

        Dim result As String = ""
        Dim item As String = ""
        Dim number As Integer
        Dim sheet As Worksheet = ExcelHost.Application.ActiveSheet
        Dim parts() As String
        parts = columns.Split(",")
        For i As Integer = 0 To parts.Length - 1
            item = parts(i)
            If item <> "" Then
                If InStr(item, CStr(GetStringResource(14842))) = 0 Then
                    ' A single-column item becomes a number by reading, through late binding, the
                    ' property whose name is GetStringResource(28090).
                    number = CInt(CallByName(sheet.Columns(item), CStr(GetStringResource(28090)), CallType.Get))
                    ' Columns numbered lie are dropped. Excel column numbers start at 1, so the
                    ' default of 0 removes nothing.
                    If number <> lie Then
                        If result = "" Then
                            result = CStr(number)
                        Else
                            result = result & "," & CStr(number)
                        End If
                    End If
                Else
                    For Each column As Range In sheet.Columns(item)
                        number = column.Column
                        If number <> lie Then
                            If result <> "" Then
                                result = result & "," & CStr(number)
                            Else
                                result = CStr(number)
                            End If
                        End If
                    Next
                End If
            End If
        Next

        Return result
    End Function

    ''' <summary>
    ''' Returns Encoding.Default unless the bytes are valid UTF-8 or begin with a UTF-8, big-endian
    ''' UTF-16 or little-endian UTF-16 byte order mark. Pure ASCII passes IsValidUtf8, so such files
    ''' are reported as UTF-8.
    ''' </summary>
    Public Function DetectFileEncoding(ByVal fileName As String) As System.Text.Encoding
        Dim result As Encoding = Encoding.Default
        Try
            Using stream As FileStream = New FileStream(fileName, FileMode.Open, FileAccess.Read)
            Using reader As BinaryReader = New BinaryReader(stream)
            Dim bytes As Byte() = reader.ReadBytes(stream.Length)
            ' UTF-8 is tested first. The UTF-16 marks begin with bytes that IsValidUtf8 rejects,
            ' so those files still reach the later branches.
            If IsValidUtf8(bytes) Or bytes(0) = 239 And bytes(1) = 187 And bytes(2) = 191 Then
                result = Encoding.UTF8
            ElseIf bytes(0) = 254 And bytes(1) = 255 Then
                result = Encoding.BigEndianUnicode
            ElseIf bytes(0) = 255 And bytes(1) = 254 Then
                result = Encoding.Unicode
            End If

            reader.Close()
            reader.Dispose()
            stream.Close()
            stream.Dispose()
            End Using
            End Using
        Catch e As Exception
            ' Any failure, including the throw from IsValidUtf8, is reported here and leaves
            ' result at Encoding.Default.
            AddinGlobals.ReportError()
        End Try
        Return result
    End Function

    ''' <summary>
    ''' byteCount holds the number of continuation bytes still expected plus one, so a value of 1
    ''' means the scan is between sequences.
    ''' </summary>
    Private Function IsValidUtf8(ByRef data() As Byte) As Boolean
        Dim result As Boolean
        Dim byteCount As Integer = 1
        Dim current As Byte = 0
        For i As Integer = 0 To data.Length - 1
            current = data(i)
            If byteCount = 1 Then
                If current >= 128 Then
                    ' This counts the lead byte's high 1 bits after the first. A lead of 0xE0 sets
                    ' byteCount to 3, so two continuation bytes bring it back to 1. A lone
                    ' continuation byte leaves byteCount at 1, and more than six bits push it past
                    ' 6; both cases are rejected.
                    current <<= 1
                    Do While (current And 128) <> 0
                        byteCount += 1
                        current <<= 1
                    Loop
                    If byteCount = 1 Or byteCount > 6 Then
                        result = False
                        Return result
                    End If
                End If
            Else
                ' Continuation bytes must have the bit pattern 10xxxxxx.
                If (current And 192) = 128 Then
                    byteCount -= 1
                Else
                    result = False
                    Return result
                End If
            End If
        Next

        ' Data that ends inside a multi-byte sequence throws instead of returning False.
        If byteCount > 1 Then
            Throw New Exception(CStr(GetStringResource(36258)))
        End If
        result = True
        Return result
    End Function

End Module
End Namespace
