' Sorts a string array in place, and reads and tests rectangular bounds of an Excel range's areas.
' SortStringArray compares each pair of elements on a working copy. It skips their identical
' leading characters and, when both copies begin with characters from a resource-defined set,
' calls MatchesPattern and StripCommonSuffix to replace those leading runs with marker prefixes.
' ReadRangeAreas builds the IndexRange list that ContainsCell scans. Every method catches
' exceptions and calls a cleanup routine, and only ReadRangeAreas rethrows.
Imports Excel = Microsoft.Office.Interop.Excel

Namespace ExcelHelpers
    Partial Module RangeHelpers

        ''' <summary>
        ''' Exchange sort: each position i is compared with every later j, and the two are swapped
        ''' when out of order, so n elements cost n(n-1)/2 comparisons. For example, {"b","a","c"}
        ''' ascending swaps at i=0, j=1 to give {"a","b","c"}, and no later pair swaps.
        ''' </summary>
        Public Sub SortStringArray(ByRef arr() As String, Optional ByVal ascending As Boolean = True, Optional ByVal ignoreCase As Boolean = False)
            '功能：排列一维数组，按 文本内容+数字 排序。
            '参数1：数组
            '参数2：是否增序（True 增序[默认]  False 降序）
            '参数3：是否忽略大小写
            '适用范围：单元格中内容 含数字或汉字，以汉字或数字为关键字排序。
            Dim charA As String
            Dim charB As String
            Dim i As Integer
            Dim j As Integer
            Try
                Dim temp As String = ""
                Dim strA As String = ""
                Dim strB As String = ""
                Dim firstA As String = ""
                Dim firstB As String = ""
                Dim swap As Boolean = False
                For i = 0 To UBound(arr, 1)
                    For j = i + 1 To UBound(arr, 1)
                        swap = False
                        strA = arr(i)
                        strB = arr(j)
                        ' Only the working copies are lowercased. The swaps move arr(i) and arr(j)
                        ' unchanged, so the original case is kept in the result.
                        If ignoreCase Then
                            strA = LCase(strA)
                            strB = LCase(strB)
                        End If
                        '跳过两个字符串开头相同的部分，数字部分按数值比较
                        Do
                            ' Drops one identical leading character per pass. When both copies
                            ' start with set characters, StripCommonSuffix rewrites both and the
                            ' loop goes on. It stops when either copy is empty or the first
                            ' characters differ.
                            charA = Mid(strA, 1, 1)
                            charB = Mid(strB, 1, 1)
                            If charA = "" Then Exit Do
                            If charB = "" Then Exit Do
                            If MatchesPattern(charA) And MatchesPattern(charB) Then
                                StripCommonSuffix(strA, strB)
                            Else
                                If charA <> charB Then Exit Do
                                strA = Right(strA, Len(strA) - 1)
                                strB = Right(strB, Len(strB) - 1)
                            End If
                        Loop
                        firstA = Mid(strA, 1, 1)
                        firstB = Mid(strB, 1, 1)
                        '两个首字符都是汉字时，以拼音比较
                        If firstA <> "" AndAlso firstB <> "" Then
                            ' Only when both remaining first characters have Asc codes outside 0
                            ' to 256 are the keys replaced by GetPinyin of those single
                            ' characters. The rest of each string is then ignored.
                            If Asc(firstA) < 0 OrElse Asc(firstA) > 256 Then
                                If Asc(firstB) < 0 OrElse Asc(firstB) > 256 Then
                                    strA = GetPinyin(firstA)
                                    strB = GetPinyin(firstB)
                                End If
                            End If
                        End If
                        ' Ties never swap, and the direction flag only flips which inequality
                        ' triggers the swap.
                        If ascending Then
                            If strA > strB Then swap = True
                        Else
                            If strA < strB Then swap = True
                        End If
                        If swap Then
                            temp = arr(i)
                            arr(i) = arr(j)
                            arr(j) = temp
                        End If
                    Next
                Next
            Catch ex As Exception
                ' The exception is swallowed, so arr may be left partly sorted.
                ExcelHost.AddinGlobals.RestoreExcelState()
            End Try
        End Sub

        ''' <summary>
        ''' Example: a="7x" and b="12y" give digitsA=1 and digitsB=2. One copy of the padding string
        ''' is prepended to a, so maxDigits is 2 and the heads are compared. The remainders "x" and
        ''' "y" then get the larger or smaller marker prefix.
        ''' </summary>
        Private Sub StripCommonSuffix(ByRef a As String, ByRef b As String)
            '功能：比较两个字符串最左边连续的数字。
            '数字位数不同时在前面补足，去掉数字后，数字较大的那个字符串与较小的那个分别加上不同的前缀。
            Dim digitsA As Integer
            Dim digitsB As Integer
            Try
                Dim maxDigits As Integer
                Dim i As Integer
                Dim k As Integer
                '获取字符串前边连续的数字个数
                For i = 1 To Len(a)
                    If Not MatchesPattern(Mid(a, i, 1)) Then Exit For
                    digitsA = i
                Next
                For k = 1 To Len(b)
                    If Not MatchesPattern(Mid(b, k, 1)) Then Exit For
                    digitsB = k
                Next
                maxDigits = Math.Max(digitsA, digitsB)
                If digitsA < digitsB Then
                    ' Left-pads the shorter run by the difference in run lengths, so both heads
                    ' are cut at maxDigits.
                    a = StrDup(digitsB - digitsA, LookupString(21708)) & a
                End If
                If digitsA > digitsB Then
                    b = StrDup(digitsA - digitsB, StringResources.ComponentInitializer.GetString(21708)) & b
                End If
                Dim headA As String = Mid(a, 1, maxDigits) '获取对应数字
                Dim headB As String = Mid(b, 1, maxDigits)
                a = Right(a, Len(a) - maxDigits)
                b = Right(b, Len(b) - maxDigits)
                ' Equal heads add no marker, leaving only the remainders for the caller's next
                ' pass.
                If headA > headB Then
                    a = StringResources.ComponentInitializer.GetString(22098) & a '数字较大的那个字符串
                    b = StringResources.ComponentInitializer.GetString(22092) & b
                End If
                If headA < headB Then
                    a = StringResources.ComponentInitializer.GetString(22092) & a
                    b = StringResources.ComponentInitializer.GetString(22098) & b
                End If
            Catch ex As Exception
                ExcelHost.AddinGlobals.RestoreExcelState()
            End Try
        End Sub

        Private Function MatchesPattern(a As String) As Boolean
            '判断字符是否属于关键字字符集
            Dim result As Boolean = False
            Dim chars As String = StringResources.ComponentInitializer.GetString(64048)
            Try
                ' An empty argument counts as a match, because String.Contains returns True for an
                ' empty string. The callers only pass single non-empty characters.
                If chars.Contains(a) Then
                    result = True
                End If
            Catch ex As Exception
                ReleaseApplication()
            End Try
            Return result
        End Function

        Public Function ReadRangeAreas(ByRef rng As Excel.Range) As List(Of IndexRange)
            '功能：获取每一个连续区域的起止行列
            '参数：需要获取的范围，可以不连续。
            '返回：连续区域起始位置到结束位置的列表
            Dim result As New List(Of IndexRange)
            Dim bounds As IndexRange = Nothing
            Try
                ' A Nothing range yields an empty list rather than an error.
                If rng Is Nothing Then Return result
                For Each area As Excel.Range In rng.Areas
                    ' First and Third read the same resource-named property, from the top-left
                    ' cell and the last row. Second and Fourth read another, from the top-left
                    ' cell and the last column.
                    bounds.FirstIndex = CInt(CallByName(area.Cells(1), StringResources.ComponentInitializer.GetString(43576), CallType.Get))
                    bounds.SecondIndex = CInt(CallByName(area.Cells(1), StringResources.ComponentInitializer.GetString(8936), CallType.Get))
                    bounds.ThirdIndex = CInt(CallByName(area.Rows(area.Rows.Count), StringResources.ComponentInitializer.GetString(43576), CallType.Get))
                    bounds.FourthIndex = CInt(CallByName(area.Columns(area.Columns.Count), StringResources.ComponentInitializer.GetString(8936), CallType.Get))
                    result.Add(bounds)
                Next
            Catch ex As Exception
                ExcelHost.AddinGlobals.RestoreExcelState()
                ' Unlike the other methods, failures here reach the caller after cleanup.
                Throw
            End Try
            Return result
        End Function

        ''' <summary>
        ''' Bounds are inclusive. With First=2, Second=3, Third=5 and Fourth=4, the pair (5,3)
        ''' returns True and (6,3) returns False. An empty list returns False.
        ''' </summary>
        Public Function ContainsCell(ByRef ranges As List(Of IndexRange), ByRef index1 As Integer, ByRef index2 As Integer) As Boolean
            '功能：判断单元格是否在连续的行列范围集合中。
            '包含在连续范围中时返回 True 否则返回 False
            Dim found As Boolean = False
            Try
                For Each item As IndexRange In ranges
                    If index1 < item.FirstIndex Then Continue For
                    If index1 > item.ThirdIndex Then Continue For
                    If index2 < item.SecondIndex Then Continue For
                    If index2 > item.FourthIndex Then Continue For
                    Return True
                Next
            Catch ex As Exception
                ' An exception during the scan makes the result False.
                ExcelHost.AddinGlobals.RestoreExcelState()
            End Try
            Return found
        End Function

    End Module
End Namespace
