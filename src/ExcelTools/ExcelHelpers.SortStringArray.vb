' Sorts string arrays in place with an ordering that treats leading runs of CJK ideographs
' specially, and maps Excel selections to row and column rectangles for hit-testing.
' SortStringArray strips shared leading characters and hands ideograph runs to ReflowPair, which
' uses IsMatch to measure them. GetAreaBounds builds the rectangles that TryFindArea tests
' against. Errors are reported to the host rather than thrown.
Imports System.Text.RegularExpressions

Namespace ExcelTools
Partial Module ExcelHelpers


    ''' <summary>
    ''' Exchange sort: each later element j is compared with the current values(i) and swapped when
    ''' out of order. Comparison uses working copies, while swaps move the original strings.
    ''' </summary>
    Public Sub SortStringArray(ByRef values As String(), Optional ascending As Boolean = True, Optional ignoreCase As Boolean = False)

        Try
            Dim temp As String = ""
            Dim first As String = ""
            Dim second As String = ""
            Dim headFirst As String = ""
            Dim headSecond As String = ""
            Dim swap As Boolean = False
            Dim charFirst As String
            Dim charSecond As String

            For i = 0 To UBound(values)

                For j = i + 1 To UBound(values)
                    swap = False

                    first = values(i)
                    second = values(j)

                    If ignoreCase Then
                        first = LCase(first)
                        second = LCase(second)
                    End If

                    ' Removes equal leading characters one at a time. When both heads pass
                    ' IsValidText, ReflowPair rewrites both copies and the loop continues on the
                    ' result. It stops when either copy is empty or the heads differ.
                    Do
                        charFirst = Mid(first, 1, 1)
                        charSecond = Mid(second, 1, 1)

                        If charFirst = "" OrElse charSecond = "" Then Exit Do

                        If IsValidText(charFirst) And IsValidText(charSecond) Then
                            ReflowPair(first, second)
                        ElseIf charFirst = charSecond Then
                            first = Right(first, Len(first) - 1)
                            second = Right(second, Len(second) - 1)
                        Else
                            Exit Do
                        End If
                    Loop

                    headFirst = Mid(first, 1, 1)
                    headSecond = Mid(second, 1, 1)

                    ' When both remaining heads have Asc outside 0..256, each copy is replaced by
                    ' gxjZs29Y6j of its head character alone, so that character decides the order.
                    If headFirst <> "" AndAlso headSecond <> "" Then
                        If (Asc(headFirst) < 0 OrElse Asc(headFirst) > 256) AndAlso (Asc(headSecond) < 0 OrElse Asc(headSecond) > 256) Then
                            first = gxjZs29Y6j(headFirst)
                            second = gxjZs29Y6j(headSecond)
                        End If
                    End If

                    ' Equal keys never swap, so with ignoreCase "Abc" and "abc" keep their order.
                    If ascending Then
                        If first > second Then
                            swap = True
                        End If
                    Else
                        If first < second Then
                            swap = True
                        End If
                    End If

                    If swap Then
                        temp = values(i)
                        values(i) = values(j)
                        values(j) = temp
                    End If
                Next
            Next

        Catch ex As Exception
            ' Swaps already made stay in place when this handler runs.
            ExcelHost.ReportError()
        End Try

    End Sub

    ''' <summary>
    ''' Measures the leading run of IsMatch characters in each string and pads the shorter run on
    ''' the left with copies of resource 27436, so both runs span width characters. It then cuts
    ''' those heads off and prefixes the remainders with a marker pair chosen by comparing the
    ''' heads. Example: a = "中文x", b = "字y" gives countA 2, countB 1, width 2, and b gets one pad.
    ''' Equal heads add no prefix.
    ''' </summary>
    Private Sub ReflowPair(ByRef a As String, ByRef b As String)
        Dim countA As Integer
        Dim countB As Integer
        Dim width As Integer
        Dim lengthB As Integer
        Dim headA As String
        Dim headB As String
        Try
            For position = 1 To Len(a)
                If IsMatch(Mid(a, position, 1)) Then
                    countA = position
                Else
                    Exit For
                End If
            Next

            lengthB = Len(b)
            For position = 1 To lengthB
                If IsMatch(Mid(b, position, 1)) Then
                    countB = position
                Else
                    Exit For
                End If
            Next

            width = Math.Max(countA, countB)

            If countA < countB Then
                a = StrDup(countB - countA, StringResources.LiteralTable.GetLiteralString(27436)) & a
            End If
            If countA > countB Then
                b = StrDup(countA - countB, StringResources.LiteralTable.GetLiteralString(27436)) & b
            End If

            headA = Mid(a, 1, width)
            headB = Mid(b, 1, width)

            ' Padding makes both strings at least width long, so Len - width is never negative.
            a = Right(a, Len(a) - width)
            b = Right(b, Len(b) - width)

            If headA > headB Then
                a = StringResources.LiteralTable.GetLiteralString(20776) & a
                b = StringResources.LiteralTable.GetLiteralString(28288) & b
            End If

            If headA < headB Then
                a = StringResources.LiteralTable.GetLiteralString(28288) & a
                b = CStr(GetStringResource(20776)) & b
            End If
        Catch ex As Exception
            ExcelHost.ReportError()
        End Try
    End Sub

    Private Function IsMatch(ByVal a As String) As Boolean
        Dim e As Boolean
        e = False

        Try
            Dim m As String
            m = a
            ' Matches U+4E00 to U+9FA5, the CJK Unified Ideographs range.
            If Regex.IsMatch(m, "[一-龥]") Then
                e = True
                Return e
            End If
        Catch ex As Exception
            Cleanup()
        End Try

        Return e
    End Function

    ''' <summary>
    ''' Each area's first cell gives Left (its row) and Top (its column), its last row gives Right
    ''' and its last column gives Bottom. A Nothing selection yields an empty list.
    ''' </summary>
    Public Function GetAreaBounds(ByRef selection As Microsoft.Office.Interop.Excel.Range) As System.Collections.Generic.List(Of AreaBounds)
        Dim areas As New System.Collections.Generic.List(Of AreaBounds)
        Dim bounds As New AreaBounds
        Try
            If selection IsNot Nothing Then ' 表示如果是目前工作表是選取儲存格的情況。
                For Each area As Microsoft.Office.Interop.Excel.Range In selection.Areas
                    bounds.Left = area.Cells(1).Row
                    bounds.Top = area.Cells(1).Column
                    bounds.Right = area.Rows(area.Rows.Count).Row
                    bounds.Bottom = area.Columns(area.Columns.Count).Column
                    areas.Add(bounds)
                Next
            End If
        Catch ex As Exception
            ExcelHost.ReportError()
        End Try
        Return areas
    End Function

    Public Function TryFindArea(ByRef areas As List(Of AreaBounds), ByRef row As Integer, ByRef column As Integer) As Boolean
        Dim found As Boolean = False

        Try
            ' Bounds are inclusive. For rows 2 to 5 and columns 3 to 4, row 4 column 3 returns
            ' True and row 6 returns False. An empty list returns False.
            For Each area As AreaBounds In areas
                If row >= area.Left Then
                    If row <= area.Right Then
                        If column >= area.Top Then
                            If column <= area.Bottom Then
                                Return True
                            End If
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            ExcelHost.ReportError()
        End Try
        Return found
    End Function


End Module
End Namespace
