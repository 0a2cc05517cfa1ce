' Turns comma-separated column lists for the active Excel worksheet into expanded letter lists or
' column numbers, and collapses ascending number lists back into colon ranges. ReadSheetColumn and
' ReadSheetColumnAt both split on commas and expand each "X:Y" entry by iterating the worksheet's
' Columns range, so they need an active sheet in the add-in's Excel application. ExtractColumnName
' works purely on text and accepts a number list of the kind ReadSheetColumnAt returns.
' DetectFileEncoding reads a whole file and chooses an encoding from IsValidUtf8's scan plus
' byte-order marks.
Imports Excel = Microsoft.Office.Interop.Excel

Namespace Validation
Partial Module ExcelHelper

    ''' <summary>
    ''' Builds the result step by step, comparing each new number with the last number already
    ''' written; exactly one more extends the current run, anything else (a duplicate or smaller
    ''' value too) starts a new comma entry, so "1,2,3,5,5" gives "1:3,5,5". Non-empty entries must
    ''' convert with CDbl.
    ''' </summary>
    Function ExtractColumnName(ByVal 序列文本 As String) As String
        Dim 结果 As String = ""
        Dim 末项 As String = ""
        Dim 位置 As Integer = 0
        ' Other all-empty lists such as ",," also return empty, since the loop skips every entry.
        If 序列文本 = "" Or 序列文本 = "," Then Return ""
        Dim 拆分数组() As String
        拆分数组 = 序列文本.Split(","c)
        Dim r As Integer
        r = 拆分数组.Length - 1
        For i As Integer = 0 To r
            If 拆分数组(i) = "" Then
                Continue For
            End If
            末项 = 结果
            位置 = InStrRev(末项, ",")
            ' Only the last comma-separated entry is compared; for example, "1,3,4" gives "1,3:4".
            If 位置 > 0 Then
                末项 = Right(末项, Len(末项) - 位置)
            End If
            ' When the last entry is already a range, only its end is compared, and a match
            ' replaces the text after the last colon: "1:2" followed by 3 becomes "1:3".
            If InStr(末项, ":") <> 0 Then
                末项 = Right(末项, Len(末项) - InStr(末项, ":"))
                If CDbl(拆分数组(i)) <> CDbl(末项) + 1 Then
                    结果 &= "," & 拆分数组(i)
                Else
                    位置 = InStrRev(结果, ":")
                    结果 = Left(结果, 位置) & 拆分数组(i)
                End If
            ElseIf 末项 = "" Then
                结果 = 拆分数组(i)
            ElseIf CDbl(拆分数组(i)) <> CDbl(末项) + 1 Then
                结果 &= "," & 拆分数组(i)
            Else
                结果 &= ":" & 拆分数组(i)
            End If
        Next
        Return 结果
    End Function

    ''' <summary>
    ''' Entries without a colon pass through unchanged, while each "X:Y" entry is expanded one
    ''' column at a time, so "A:C,E" gives "A,B,C,E".
    ''' </summary>
    Function ReadSheetColumn(ByVal 列文本 As String) As String
        If 列文本 = "" Then Return ""
        Dim 结果 As String = ""
        Dim 单元格 As String = ""
        Dim Sheet As Excel.Worksheet = ExcelExport.AddinGlobals.ExcelApp.ActiveSheet
        Dim 拆分数组() As String
        拆分数组 = 列文本.Split(","c)
        Dim r As Integer
        r = 拆分数组.Length - 1
        For i As Integer = 0 To r
            单元格 = 拆分数组(i)
            If 单元格 = "" Then Continue For
            If InStr(单元格, ":") = 0 Then
                If 结果 <> "" Then
                    结果 &= "," & 单元格
                Else
                    结果 = 单元格
                End If
            Else
                ' Address(False, False, xlA1) of one whole column is relative, such as "B:B", so
                ' keeping the text before the colon leaves just "B".
                For Each 范围 As Excel.Range In Sheet.Columns(单元格)
                    单元格 = 范围.Address(False, False, Excel.XlReferenceStyle.xlA1)
                    单元格 = Left(单元格, InStr(单元格, ":") - 1)
                    If 结果 <> "" Then
                        结果 &= "," & 单元格
                    Else
                        结果 = 单元格
                    End If
                Next
            End If
        Next
        Return 结果
    End Function

    ''' <summary>
    ''' Follows ReadSheetColumn's walk but returns 1-based column numbers and drops any column equal
    ''' to 排除列; the default 0 drops nothing because no column is numbered 0. For "A:C,E" with 排除列 =
    ''' 2 the result is "1,3,5".
    ''' </summary>
    Function ReadSheetColumnAt(ByVal 列文本 As String, Optional ByVal 排除列 As Integer = 0) As String
        If 列文本 = "" Then Return ""
        Dim 结果 As String = ""
        Dim 单元格 As String = ""
        Dim Sheet As Excel.Worksheet = ExcelExport.AddinGlobals.ExcelApp.ActiveSheet
        Dim 拆分数组() As String
        拆分数组 = 列文本.Split(","c)
        Dim r As Integer
        r = 拆分数组.Length - 1
        Dim 列号 As Integer
        For i As Integer = 0 To r
            单元格 = 拆分数组(i)
            If 单元格 = "" Then Continue For
            If InStr(单元格, ":") = 0 Then
                列号 = CInt(Sheet.Columns(单元格).Column)
                If 列号 = 排除列 Then Continue For
                If 结果 <> "" Then
                    结果 &= "," & CStr(列号)
                Else
                    结果 = CStr(列号)
                End If
            Else
                For Each 范围 As Excel.Range In Sheet.Columns(单元格)
                    列号 = 范围.Column
                    If 列号 = 排除列 Then Continue For
                    If 结果 <> "" Then
                        结果 &= "," & CStr(列号)
                    Else
                        结果 = CStr(列号)
                    End If
                Next
            End If
        Next
        Return 结果
    End Function

    ''' <summary>
    ''' Keeps the ASCII default only when the content fails the UTF-8 scan and has no recognized
    ''' mark, or when anything in the Try fails.
    ''' </summary>
    Function DetectFileEncoding(ByVal 文件名 As String) As System.Text.Encoding
        Dim myEncoder As System.Text.Encoding
        myEncoder = System.Text.Encoding.ASCII
        Try
            Using fs As New System.IO.FileStream(文件名, IO.FileMode.Open, IO.FileAccess.Read)
            Using r As New System.IO.BinaryReader(fs)
            Dim FB() As Byte
            FB = r.ReadBytes(CInt(fs.Length))
            ' Or does not short-circuit, so the first three bytes are always read and a file
            ' shorter than three bytes ends in the Catch with ASCII returned. Pure ASCII content
            ' passes the scan and is reported as UTF8.
            If (IsValidUtf8(FB) Or ((FB(0) = 239) And (FB(1) = 187) And (FB(2) = 191))) Then
                myEncoder = System.Text.Encoding.UTF8
            ElseIf ((FB(0) = 254) And (FB(1) = 255)) Then
                myEncoder = System.Text.Encoding.BigEndianUnicode
            ElseIf ((FB(0) = 255) And (FB(1) = 254)) Then
                myEncoder = System.Text.Encoding.Unicode
            End If
            r.Close()
            r.Dispose()
            fs.Close()
            fs.Dispose()
            End Using
            End Using
        Catch ex As Exception
            ' A missing file, a short file or IsValidUtf8's incomplete-sequence exception all land
            ' here and fall through to return the default.
            ExcelExport.AddinGlobals.RestoreExcelState()
        End Try
        Return myEncoder
    End Function

    Private Function IsValidUtf8(ByRef 字节() As Byte) As Boolean
        ' Holds how many bytes of the current character remain, lead included; 1 means the next
        ' byte starts a character.
        Dim 字符字节数 As Integer = 1
        Dim 当前字节 As Byte = 0
        Dim 上界 As Integer = 字节.Length - 1
        For i As Integer = 0 To 上界
            当前字节 = 字节(i)
            If 字符字节数 = 1 Then
                ' Counts leading 1 bits: 0xE4 (11100100) shifts to 11001000, the loop adds two,
                ' giving 3, a lead plus two continuation bytes.
                If 当前字节 >= &H80 Then
                    当前字节 <<= 1
                    While (当前字节 And &H80) <> 0
                        字符字节数 += 1
                        当前字节 <<= 1
                    End While
                    ' A stray 10xxxxxx leaves the count at 1 and is rejected; up to six leading
                    ' ones are accepted.
                    If 字符字节数 = 1 Or 字符字节数 > 6 Then
                        Return False
                    End If
                End If
            Else
                If (当前字节 And &HC0) = &H80 Then
                    字符字节数 -= 1
                Else
                    Return False
                End If
            End If
        Next
        ' Data ending mid-character throws instead of returning False.
        If 字符字节数 > 1 Then
            Throw New Exception("字节格式不完整。")
        End If
        Return True
    End Function

End Module
End Namespace
