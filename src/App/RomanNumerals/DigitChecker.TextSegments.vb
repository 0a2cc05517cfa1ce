' Provides text and file helpers that work with Excel. One picks a file path that does not yet
' exist by appending or incrementing a name suffix, one downloads a URL's body as text, one
' rewrites a fixed set of exact cell values on a worksheet, one turns a 1-D array into a
' one-column 2-D array, and one splits a string on a delimiter. The functions share no state; each
' catches its own exceptions and returns a default value (empty string, False, Nothing or the list
' built so far) instead of throwing.
Imports Microsoft.Office.Interop


Namespace App.RomanNumerals
Partial Module DigitChecker

    ''' <summary>
    ''' 文件已存在时按编号生成不重复的文件路径
    ''' </summary>
    ''' <param name="文件路径"></param>
    ''' <param name="按分隔符编号"></param>
    ''' <returns></returns>
    Public Function ExtractSegment(ByVal 文件路径 As String, Optional ByVal 按分隔符编号 As Boolean = False) As String
        ' Stays empty, and is returned that way, when the name cannot fit or an exception is
        ' reported.
        Dim 结果 As String = ""
        Dim 目录, 主名, 扩展名 As String
        Dim 可用长度 As Integer
        Try
            目录 = IO.Path.GetDirectoryName(文件路径)
            ' Makes the directory end with resource string 400 so it can be joined directly with
            ' the name and extension when each candidate path is rebuilt.
            If Right(目录, 1) <> GetString(400) Then
                目录 = 目录 & ResourceProvider.MessageTable.GetMessageString(400)
            End If
            主名 = IO.Path.GetFileNameWithoutExtension(文件路径)
            扩展名 = IO.Path.GetExtension(文件路径)
            可用长度 = 255 - Len(目录) - Len(扩展名)
            ' The 255 budget keeps at least four characters for the name; e.g. a 200-character
            ' directory and ".txt" leave 51, so an overlong name is cut to 47.
            If 可用长度 - 4 <= 0 Then Return ""
            If Len(文件路径) > 255 Then
                主名 = Mid(主名, 1, 可用长度 - 4)
                文件路径 = 目录 & 主名 & 扩展名
            End If
            Dim 名称 As String = ""
            Dim 编号 As String = ""
            Dim 新编号 As String = ""
            Dim 数字起点 As Integer = 0
            Dim 有编号 As Boolean
            Dim 分隔位置 As Integer
            ' Each pass derives the next candidate from the current name, so suffixes accumulate
            ' or increment until no file exists at the path.
            Do While IO.File.Exists(文件路径)
                名称 = IO.Path.GetFileNameWithoutExtension(文件路径)
                ' A name not ending in a digit gets resource string 55748 appended; one ending in
                ' a digit counts as numbered unless separator mode rejects it.
                If Not IsNumeric(Right(名称, 1)) Then
                    主名 = 主名 & GetString(55748)
                Else
                    有编号 = True
                    ' In separator mode the text after the last resource-26536 separator must be
                    ' numeric; if there is no separator, or the text is not numeric, the suffix is
                    ' appended as for an unnumbered name.
                    If 按分隔符编号 Then
                        分隔位置 = InStrRev(名称, ResourceProvider.MessageTable.GetMessageString(26536))
                        If 分隔位置 = 0 Then 有编号 = False
                        If 分隔位置 > 0 AndAlso 分隔位置 < Len(名称) Then
                            编号 = Right(名称, Len(名称) - 分隔位置)
                            If Not IsNumeric(编号) Then 有编号 = False
                        End If
                    End If
                    If 有编号 Then
                        数字起点 = 0
                        ' Scans back to the last non-digit; if every character is a digit, 数字起点
                        ' stays 0 and the whole name is the number, e.g. "123" becomes "124".
                        For 位置 As Integer = Len(名称) To 1 Step -1
                            If Not IsNumeric(Mid(名称, 位置, 1)) Then
                                数字起点 = 位置
                                Exit For
                            End If
                        Next
                        Dim 前缀 As String = Left(名称, 数字起点)
                        编号 = Right(名称, Len(名称) - 数字起点)
                        新编号 = Format(Val(编号) + 1)
                        ' Keeps the counter width: "report009" splits into "report" and "009", 9+1
                        ' formats as "10", so one copy of resource 21820 is prepended to restore
                        ' three characters.
                        If Len(编号) > Len(新编号) Then
                            新编号 = StrDup(Len(编号) - Len(新编号), ResourceProvider.MessageTable.GetMessageString(21820)) & 新编号
                        End If
                        主名 = 前缀 & 新编号
                    Else
                        主名 = 主名 & ResourceProvider.MessageTable.GetMessageString(55748)
                    End If
                End If
                文件路径 = 目录 & 主名 & 扩展名
            Loop
            结果 = 文件路径
        Catch ex As Exception
            AppContext.AppContext.ReportError()
        End Try
        Return 结果
    End Function

    Public Function FetchRemoteText(ByVal url As String) As String
        Dim temp As String = ""
        Try
            Using client As New Net.WebClient
            ' Sends one request header built from resource strings 55756 and 55780.
            client.Headers.Add(GetString(55756), ResourceProvider.MessageTable.GetMessageString(55780))
            Dim wtf As IO.Stream = client.OpenRead(url)
            Using reader As New IO.StreamReader(wtf)
                ' Reads the whole response body as text; any failure leaves the empty default to
                ' be returned.
                temp = reader.ReadToEnd()
            End Using
            wtf = Nothing
            client.Dispose()
            End Using
        Catch Ex As Exception
            RefreshWorkbook()
        End Try
        Return temp
    End Function

    Public Function ApplyWorksheetReplacements(ByRef sheet As Microsoft.Office.Interop.Excel.Worksheet) As Boolean
        Try
            Dim oldScreenUpdating As Boolean
            With AppContext.AddinGlobals.ExcelApp
                ' Screen updating is saved here and restored to this value after all replacements.
                oldScreenUpdating = .ScreenUpdating
            End With
            Dim b As Excel.Worksheet = sheet
            With b
                ' Only a protected sheet or a failure returns False. Every other path returns True.
                If .ProtectContents Then Return False
                Dim f As Excel.Range = Nothing
                Dim firstAddress As String = ""
                ' The protection check above returns before screen updating is changed, so that
                ' early exit needs no restore.
                If oldScreenUpdating Then
                    AppContext.AddinGlobals.ExcelApp.ScreenUpdating = False
                End If
                ' Seven search/replacement pairs from resource strings; each key is searched on
                ' its own across the whole sheet.
                Dim r As New Dictionary(Of String, String)
                r(GetString(55972)) = ResourceProvider.MessageTable.GetMessageString(55442)
                r(ResourceProvider.MessageTable.GetMessageString(55998)) = GetString(55522)
                r(GetString(56024)) = ResourceProvider.MessageTable.GetMessageString(55492)
                r(ResourceProvider.MessageTable.GetMessageString(56050)) = ResourceProvider.MessageTable.GetMessageString(55428)
                r(ResourceProvider.MessageTable.GetMessageString(56076)) = GetString(55508)
                r(ResourceProvider.MessageTable.GetMessageString(56102)) = GetString(55478)
                r(ResourceProvider.MessageTable.GetMessageString(56128)) = ResourceProvider.MessageTable.GetMessageString(55460)
                For Each dd As String In r.Keys
                    ' xlPart finds any cell containing the key, but only cells whose entire value
                    ' equals the key are rewritten below.
                    f = .Cells.Find(dd, , , Microsoft.Office.Interop.Excel.XlLookAt.xlPart, , Microsoft.Office.Interop.Excel.XlSearchDirection.xlNext)
                    If f IsNot Nothing Then
                        firstAddress = f.Address(, , Excel.XlReferenceStyle.xlA1)
                        ' FindNext wraps around the sheet, so HashSet.Add returning False on an
                        ' address already seen ends the loop; Nothing ends it when no matches
                        ' remain.
                        Dim visited As New HashSet(Of String)
                        visited.Add(firstAddress)
                        Do
                            If CStr(f.Value) = dd Then
                                f.Value = r(dd)
                            End If
                            f = .Cells.FindNext(f)
                        Loop While f IsNot Nothing AndAlso visited.Add(f.Address(, , Excel.XlReferenceStyle.xlA1))
                    End If
                Next
            End With
            With AppContext.AddinGlobals.ExcelApp
                .ScreenUpdating = oldScreenUpdating
            End With
            b = Nothing
        Catch Ex As Exception
            AppContext.AppContext.ReportError()
            Return False
        End Try
        Return True
    End Function

    Public Function ToTwoDimensionalArray(ByRef source() As Object) As Object(,)
        Dim b As Object(,) = Nothing
        Try
            If source IsNot Nothing Then
                ' Builds an n-by-1 array, the shape Excel uses for one column of values, e.g.
                ' {a,b,c} fills rows 0 to 2 of column 0; a Nothing source returns Nothing.
                ReDim b(source.Count - 1, 0)
                For i = 0 To source.Count - 1
                    b(i, 0) = source(i)
                Next
            End If
        Catch Ex As Exception
            AppContext.AppContext.ReportError()
        End Try
        Return b
    End Function

    '分割字符串
    Function SplitByDelimiter(ByVal chr As String, ByVal ss As String) As String()
        ' chr holds the text to split and ss the delimiter.
        Dim it As String
        Dim i As Integer
        Dim ssarr As New List(Of String)
        it = ss
        Try
            ' An empty delimiter returns the whole text as one element.
            If it = "" Then
                ssarr.Add(chr)
                GoTo 100
            End If
            ' Each pass keeps the text before the first delimiter and drops that part plus the
            ' delimiter: "a,b,c" with "," yields a, b, c; a trailing delimiter leaves an empty
            ' remainder that ends the loop, so "a,b," yields only a and b, and empty text yields
            ' an empty array.
            Do Until chr = ""
                If InStr(chr, it) = 0 Then
                    ssarr.Add(chr)
                    GoTo 100
                Else
                    i = InStr(chr, it)
                End If
                ssarr.Add(Left(chr, i - 1))
                chr = Right(chr, Len(chr) - (i - 1) - Len(it))
            Loop
100:
        Catch Ex As Exception
            AppContext.AppContext.ReportError()
        End Try
        Return ssarr.ToArray
    End Function

End Module
End Namespace
