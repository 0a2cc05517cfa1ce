' Helpers for an Excel add-in module: elapsed-time text, cell-value-to-text conversion, file
' search, a workbook-missing notice, multi-area cell counting and locating the Nth match of a
' substring. The functions are independent and share no state; each assembles its user-facing text
' from numbered resource strings rather than literals. Every function catches its own exceptions,
' calling either ExcelHost.AddinGlobals.RestoreExcelState or ReleaseApplication, and then returns
' whatever value it had built up, so callers get partial or default results instead of exceptions.
Imports Excel = Microsoft.Office.Interop.Excel
Imports Microsoft.VisualBasic.CompilerServices
Imports System.Collections.ObjectModel

Namespace ExcelHelpers
    Partial Friend Module RangeHelpers
        ''' <summary>
        ''' 将时间间隔格式化为天、小时、分钟的文本
        ''' </summary>
        ''' <param name="TimeSpan"></param>
        ''' <returns></returns>
        Public Function FormatElapsed(ByRef TimeSpan As System.TimeSpan) As String
            ' Parts are chosen by the largest non-zero unit and seconds are always dropped: 1 day
            ' 2 h 5 min gives the days, hours and minutes parts, 2 h 5 min gives hours and
            ' minutes, and 45 s gives "0" followed by the minutes resource string.
            Dim result As String = ""
            Try
                If TimeSpan.Days > 0 Then
                    result = TimeSpan.Days & StringResources.ComponentInitializer.GetString(55246) & TimeSpan.Hours & StringResources.ComponentInitializer.GetString(55254) & TimeSpan.Minutes & StringResources.ComponentInitializer.GetString(55262)
                ElseIf TimeSpan.Hours > 0 Then
                    result = TimeSpan.Hours & StringResources.ComponentInitializer.GetString(55254) & TimeSpan.Minutes & StringResources.ComponentInitializer.GetString(55262)
                Else
                    result = TimeSpan.Minutes & StringResources.ComponentInitializer.GetString(55262)
                End If
            Catch ex As Exception
                ExcelHost.AddinGlobals.RestoreExcelState()
            End Try
            FormatElapsed = result
        End Function

        ''' <summary>
        ''' 将单元格的值转换为文本：错误值转换为对应的错误文本，数字或日期文本前加前缀
        ''' </summary>
        ''' <param name="ObjectToBeFiltered">要转换的值</param>
        ''' <param name="Include">是否处理文本值</param>
        ''' <param name="oBoolean">是否跳过附加检查</param>
        ''' <returns></returns>
        Public Function ConvertCellValue(ByVal ObjectToBeFiltered As Object, Optional ByVal Include As Boolean = True, Optional ByVal oBoolean As Boolean = False) As Object
            ' The input is returned unchanged unless one of the branches below replaces it, so
            ' values of other types pass straight through.
            Dim str As Object = ObjectToBeFiltered
            Try
                If ObjectToBeFiltered IsNot Nothing Then
                    If TypeName(ObjectToBeFiltered) = StringResources.ComponentInitializer.GetString(55268) Then
                        Select Case ObjectToBeFiltered
                            Case -2146826288
                                str = LookupString(55286)
                            Case -2146826281
                                str = StringResources.ComponentInitializer.GetString(55300)
                            Case -2146826273
                                str = LookupString(55318)
                            Case -2146826265
                                str = StringResources.ComponentInitializer.GetString(55336)
                            Case -2146826259
                                str = StringResources.ComponentInitializer.GetString(55350)
                            Case -2146826252
                                str = StringResources.ComponentInitializer.GetString(55366)
                            Case -2146826246
                                str = StringResources.ComponentInitializer.GetString(55380)
                        End Select
                    ElseIf Include Then
                        ' Only values whose type name matches this resource string get the prefix
                        ' handling, and only when Include is True.
                        If TypeName(str) = DirectCast(LookupString(10274), String) Then
                            If IsNumeric(str) OrElse IsDate(str) Then
                                str = LookupString(20964) & str
                            End If
                            ' A late-bound member, named by a resource string, is called on the
                            ' text with one argument, and its result is used as a condition; it is
                            ' skipped entirely when oBoolean is True.
                            If Not oBoolean AndAlso NewLateBinding.LateGet(str, Nothing, StringResources.ComponentInitializer.GetString(55392), New Object() {LookupString(43472)}, Nothing, Nothing, Nothing) Then
                                str = StringResources.ComponentInitializer.GetString(20964) & str
                            End If
                            ' An empty text is replaced by the prefix string alone.
                            If str = "" Then
                                str = StringResources.ComponentInitializer.GetString(20964)
                            End If
                        End If
                    End If
                End If
            Catch ex As Exception
                ExcelHost.AddinGlobals.RestoreExcelState()
            End Try
            ConvertCellValue = str
        End Function

        '''<summary>
        ''' 搜索路径下所有的文件
        ''' PathName 搜索路径
        ''' 搜索选项(Optional) 搜索所有子文件夹或仅搜索最上面一层的文件夹 
        ''' 通配符(Optional)  为一组文件指定筛选模式，如：“*.dll”
        ''' </summary>
        Public Function SearchFiles(ByVal PathName As String, ByVal SearchType As FileIO.SearchOption, ByVal ParamArray wildcards() As String) As ReadOnlyCollection(Of String)
            Dim Liebiao As New List(Of String)
            Dim Collection As New ReadOnlyCollection(Of String)(Liebiao)
            Dim ZiduanLiebiao() As String
            Try
                ' The first three characters of the Windows folder path, for example "C:\",
                ' identify the system drive root.
                Dim systemRoot As String = Environment.GetFolderPath(Environment.SpecialFolder.Windows).Substring(0, 3)
                If UCase(PathName) = systemRoot OrElse UCase(PathName) & StringResources.ComponentInitializer.GetString(382) = systemRoot Then
                    ' A recursive search of the system root needs the user's confirmation;
                    ' answering No returns the still-empty collection.
                    If SearchType = FileIO.SearchOption.SearchAllSubDirectories AndAlso MsgBox(StringResources.ComponentInitializer.GetString(55416), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, StringResources.ComponentInitializer.GetString(21062)) = MsgBoxResult.No Then
                        SearchFiles = Collection
                        Exit Function
                    End If
                End If
                Liebiao.AddRange(My.Computer.FileSystem.GetFiles(PathName, FileIO.SearchOption.SearchTopLevelOnly, wildcards))
                If SearchType = FileIO.SearchOption.SearchAllSubDirectories Then
                    ZiduanLiebiao = IO.Directory.GetDirectories(PathName) '获取文件夹下所有路径
                    ' Each top-level subfolder is searched recursively in its own Try, so a
                    ' failure in one subtree drops only that subtree and the search continues.
                    For Each 自身文件夹路径 As String In ZiduanLiebiao
                        Try
                            Liebiao.AddRange(My.Computer.FileSystem.GetFiles(自身文件夹路径, FileIO.SearchOption.SearchAllSubDirectories, wildcards))
                        Catch ex As Exception
                        End Try
                    Next
                End If
                If Liebiao.Count > 1 Then
                    Dim List() As String = Liebiao.ToArray()
                    ' Sorting is skipped for zero or one file; the array is ordered with the
                    ' toolbox's file-name comparer and then copied back into a new list.
                    Array.Sort(List, New EXCEL必备工具箱.Comparer按资源管理器文件名称排序())
                    Liebiao = List.ToList()
                End If
                Collection = New ReadOnlyCollection(Of String)(Liebiao)
            Catch ex As Exception
                ExcelHost.AddinGlobals.RestoreExcelState()
            End Try
            SearchFiles = Collection
        End Function

        ''' <summary>
        ''' 比较工作簿名称并显示提示信息
        ''' </summary>
        Public Function ValidateWorkbookName(ByRef Dworkbook As Excel.Workbook, ByVal FilePath As String, ByVal WorkbookName As String) As Boolean
            ' The result is False on every path; the function is used only for the message it may
            ' show.
            ValidateWorkbookName = False
            Dim isSameName As Boolean = False
            Try
                If Dworkbook Is Nothing Then
                    ' When the trimmed name equals the trimmed path, an extra resource string is
                    ' inserted into the message.
                    isSameName = IIf(Trim(WorkbookName) = Trim(FilePath), True, False)
                    MsgBox(StringResources.ComponentInitializer.GetString(55498) & IIf(isSameName, StringResources.ComponentInitializer.GetString(55516), "") & StringResources.ComponentInitializer.GetString(28030) & LookupString(28030) & LookupString(55590) & WorkbookName, MsgBoxStyle.Information, StringResources.ComponentInitializer.GetString(362))
                End If
            Catch ex As Exception
                ExcelHost.AddinGlobals.RestoreExcelState()
            End Try
        End Function

        ''' <summary>
        ''' 统计区域（含多重区域）中的单元格总数
        ''' </summary>
        ''' <param name="RowOrColumnTarget">指定的区域</param>
        Public Function CountRangeCells(ByRef RowOrColumnTarget As Excel.Range) As Long
            Dim RowCount As Long = 0
            Dim ColumnCount As Long = 0
            Dim i, AreaCount As Integer
            Try
                If RowOrColumnTarget Is Nothing Then Exit Function
                AreaCount = RowOrColumnTarget.Areas.Count
                For i = 1 To AreaCount
                    ' Each area contributes rows times columns, accumulated in Long: one full
                    ' sheet area of 1048576 rows by 16384 columns gives 17179869184, which would
                    ' overflow Integer. Two areas of 3×2 and 4×1 give 6 + 4 = 10.
                    RowCount = GetRangeCount(RowOrColumnTarget.Areas(i).Rows)
                    ColumnCount = RowOrColumnTarget.Areas(i).Columns.Count
                    '求每个区域的行数与列数的乘积并累加
                    CountRangeCells = CountRangeCells + RowCount * ColumnCount
                Next
            Catch ex As Exception
                ' A failure returns the sum of the areas counted so far.
                ReleaseApplication()
            End Try
        End Function

        '<summary>
        '查找一个字符串在另一个字符串中第Nth次出现的起始位置
        '在searsh中查找pattern第Nth次出现的位置
        '</summary>
        '<param name="searsh">查找的源字符串</param>
        '<param name="pattern">要搜索的文本</param>
        '<param name="Nth">第几次出现</param>
        '<returns></returns>
        Public Function FindNthOccurrence(ByVal searsh As String, ByVal pattern As String, ByVal Nth As Integer) As Integer
            Dim pos As Integer
            Dim found As Integer
            Dim occurs As Integer
            Dim totalLength As Integer
            pos = 0
            found = 0
            occurs = 0
            totalLength = Len(searsh)
            Try
                If Nth <= 0 Then
                    FindNthOccurrence = 0
                    Exit Function
                End If
                ' The string is shortened past each match, so matches never overlap: "aaaa"
                ' searched for "aa" finds positions 1 and 3 only.
                Do While searsh.Contains(pattern)
                    found = InStr(searsh, pattern, CompareMethod.Binary)
                    occurs = occurs + 1
                    If occurs = 1 Then
                        pos = found
                    Else
                        ' found is relative to the shortened string, so the offset of everything
                        ' cut so far is added back. For "abcabcabc" and "bc" with Nth = 2: first
                        ' match pos = 2, the remainder is "abcabc", found = 2 again, and pos = 2 +
                        ' 2 - 1 + 2 = 5.
                        pos = pos + found - 1 + Len(pattern)
                    End If
                    If occurs = Nth Then
                        Exit Do
                    End If
                    searsh = Right(searsh, Len(searsh) - (found - 1) - Len(pattern))
                Loop
                ' No match returns 0; fewer than Nth matches returns the length of the original
                ' string. A Nothing source string throws at Contains and also ends with 0.
                If occurs > 0 Then
                    If Nth > occurs Then
                        pos = totalLength
                    End If
                End If
            Catch ex As Exception
                ReleaseApplication()
            End Try
            FindNthOccurrence = pos
        End Function

    End Module
End Namespace
