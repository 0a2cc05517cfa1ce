' Turns comma-separated number lists and column references into strings joined by looked-up
' separators, and guesses a text file's encoding. FindMatchingField merges consecutive integers
' into runs. ReadSheetColumnValues and ReadSheetColumnRange expand column references against the
' active Excel worksheet, giving letters or column numbers. DetectFileEncoding reads the whole
' file and uses IsValidUtf8 to spot UTF-8 that has no byte-order mark.
Imports System.IO
Imports System.Text
Imports Microsoft.Office.Interop

Namespace ExcelHelpers
Partial Module RangeHelpers
    Public Function FindMatchingField(ByVal a As String) As String
        Dim b As String '返回的数值
        Dim e As String = ""
        Dim g As String = ""
        Dim h As Integer = 0
        Dim i() As String '使用“，”分割的文本
        Dim q As Integer '用做“，”分割文本的序号

        ' Empty input, or input that is exactly the LookupString(12030) separator, yields an empty
        ' result.
        If a = "" Or a = CStr(LookupString(12030)) Then
            b = ""
            Return b
        End If

        ' Trace of "1,2,3,5" with S = LookupString(12030) and M = LookupString(8952): "1", then
        ' "1M2", then "1M3", then "1M3S5". Empty entries are skipped.
        i = a.Split(","c)
        For q = 0 To i.Length - 1
            If i(q) <> "" Then
                g = e
                ' Only the text after the last S is inspected, so each comparison uses the run or
                ' number that is currently open.
                h = InStrRev(g, CStr(LookupString(12030)))
                If h > 0 Then
                    g = Right(g, Len(g) - h)
                End If
                If InStr(g, CStr(LookupString(8952))) <> 0 Then
                    g = Right(g, Len(g) - InStr(g, CStr(LookupString(8952))))
                    If Val(i(q)) <> Val(g) + 1 Then
                        e = e & CStr(LookupString(12030)) & i(q)
                    Else
                        ' The open run is extended by replacing its end number after the last M.
                        h = InStrRev(e, CStr(LookupString(8952)))
                        e = Left(e, h) & i(q)
                    End If
                ElseIf g <> "" Then
                    If Val(i(q)) <> Val(g) + 1 Then
                        e = e & CStr(LookupString(12030)) & i(q)
                    Else
                        e = e & CStr(LookupString(8952)) & i(q)
                    End If
                Else
                    e = i(q)
                End If
            End If
        Next
        b = e
        Return b
    End Function

    Public Function ReadSheetColumnValues(ByVal a As String) As String
        Dim b As String '返回的数值
        Dim c() As String '使用“，”分割引用的单元格
        Dim d As Integer '用做“，”分割文本的序号

        If a = "" Then
            b = ""
            Return b
        End If
        Dim e As String = ""
        Dim g As String = "" '单元格
        Dim I As Excel.Worksheet

        I = CType(ExcelHost.ApplicationState.ExcelApplication.ActiveSheet, Excel.Worksheet)
        c = a.Split(","c)
        For d = 0 To c.Length - 1
            g = c(d)
            If g <> "" Then
                ' Entries without the M marker are copied through unchanged. Entries with it are
                ' expanded into one item per column.
                If InStr(g, CStr(LookupString(8952))) = 0 Then
                    If e <> "" Then
                        e = e & CStr(LookupString(12030)) & g
                    Else
                        e = g
                    End If
                Else
                    For Each buyRange As Excel.Range In I.Columns(g)
                        g = buyRange.Address(False, False, Excel.XlReferenceStyle.xlA1)
                        ' Each column address is cut to the text before its first M, so one name
                        ' is emitted per column.
                        g = Left(g, InStr(g, CStr(LookupString(8952))) - 1)
                        If e = "" Then
                            e = g
                        Else
                            e = e & CStr(LookupString(12030)) & g
                        End If
                    Next
                End If
            End If
        Next
        b = e
        Return b
    End Function


    ''' <summary>
    ''' Works like ReadSheetColumnValues but emits column numbers. Any column equal to b is dropped.
    ''' The default of 0 drops nothing, because Excel column numbers start at 1.
    ''' </summary>
    Public Function ReadSheetColumnRange(ByVal a As String, Optional b As Integer = 0) As String
        Dim c() As String '使用“，”分割引用的单元格
        Dim d As Integer '用做“，”分割文本的序号

        If a = "" Then Return ""
        Dim e As String = ""
        Dim f As String = "" '单元格
        Dim h As Integer '列
        Dim I As Excel.Worksheet

        I = CType(ExcelHost.ApplicationState.ExcelApplication.ActiveSheet, Excel.Worksheet)
        c = a.Split(","c)
        For d = 0 To c.Length - 1
            f = c(d)
            If f <> "" Then
                If InStr(f, CStr(LookupString(8952))) <> 0 Then
                    For Each buyRange As Excel.Range In I.Columns(f)
                        h = buyRange.Column
                        If h <> b Then
                            If e = "" Then
                                e = CStr(h)
                            Else
                                e = e & CStr(LookupString(12030)) & CStr(h)
                            End If
                        End If
                    Next
                Else
                    ' A single reference is resolved by a late-bound Get of the property named by
                    ' LookupString(8936), and the result is converted to Integer.
                    h = CInt(CallByName(I.Columns(f), CStr(LookupString(8936)), CallType.Get))
                    If h <> b Then
                        If e <> "" Then
                            e = e & CStr(LookupString(12030)) & CStr(h)
                        Else
                            e = CStr(h)
                        End If
                    End If
                End If
            End If
        Next
        Return e

    End Function


    Public Function DetectFileEncoding(ByVal a As String) As System.Text.Encoding
        ' Encoding.Default is returned unless a later test matches, and also when reading fails.
        DetectFileEncoding = Encoding.Default
        Dim b As Byte()
        Try
            Using fs As FileStream = New FileStream(a, FileMode.Open, FileAccess.Read)
                Using br As BinaryReader = New BinaryReader(fs)
                    b = br.ReadBytes(CInt(fs.Length))
                    ' Valid UTF-8 is tested first, so a plain ASCII file is reported as UTF8.
                    If IsValidUtf8(b) Or b(0) = &HEF And b(1) = &HBB And b(2) = &HBF Then
                        'linux系统UTF-8文本不一定有BOM，所以需要区分
                        DetectFileEncoding = Encoding.UTF8
                    ElseIf b(0) = &HFE And b(1) = &HFF Then
                        DetectFileEncoding = Encoding.BigEndianUnicode
                    ElseIf b(0) = &HFF And b(1) = &HFE Then
                        DetectFileEncoding = Encoding.Unicode
                    End If
                    br.Close()
                End Using
                fs.Close()
            End Using
        Catch ex As Exception
            ' Any failure, including the exception IsValidUtf8 throws, ends here. The function
            ' then returns Encoding.Default.
            ExcelHost.AddinGlobals.RestoreExcelState()
        End Try

    End Function

    ''' <summary>
    ''' f counts the bytes still expected in the current sequence, where 1 means none are pending.
    ''' For example, E4 B8 AD gives f = 3 from E4's leading ones, and the two continuation bytes
    ''' bring it back to 1.
    ''' </summary>
    Private Function IsValidUtf8(ByRef a As Byte()) As Boolean
        Dim b As Boolean
        Dim c As Byte
        Dim d As Integer
        Dim e As Integer
        Dim f As Integer
        f = 1
        c = 0
        e = a.Length - 1
        For d = 0 To e
            c = a(d)
            If f = 1 Then
                If c >= &H80 Then
                    c <<= 1
                    Do While (c And &H80) <> 0
                        f = f + 1
                        c <<= 1
                    Loop
                    ' A lone 10xxxxxx byte (f = 1) is rejected, as is a prefix longer than six. FF
                    ' (f = 8) and FE (f = 7) both fail here, so UTF-16 marks fall through to the
                    ' later checks.
                    If f = 1 Or f > 6 Then
                        b = False
                        Return b
                    End If
                End If
            Else
                ' Each continuation byte must match 10xxxxxx.
                If (c And &HC0) <> &H80 Then
                    b = False
                    Return b
                End If
                f = f - 1
            End If
        Next
        ' Input that ends mid-sequence raises an exception instead of returning False.
        If f > 1 Then
            Throw New Exception(CStr(LookupString(64434)))
        End If
        b = True
        Return b

    End Function



End Module
End Namespace
