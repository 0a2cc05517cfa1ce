' Sorts string arrays with a comparison that treats runs of characters from a resource-defined set
' specially, and maps Excel ranges to rectangular areas for cell lookups. SortStrings compares
' each pair of elements and strips their shared prefix. It hands matching leading runs of set
' characters to AlignStringPair, which pads them and replaces them with ordering markers;
' IsSpecialValue decides set membership for both. GetAreaBounds turns a possibly multi-area Range
' into row and column bounds that FindAreaContaining then scans for a given cell.
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop.Excel

Namespace Validation
Partial Module ExcelHelper
    ''' <summary>
    ''' Exchange sort in place: each position jM is compared with every later jB and swapped when
    ''' out of order, so after pass jM that slot holds the smallest (or largest) remaining element.
    ''' bIsSortSame True gives ascending order, False descending. bIsFileNameSort compares
    ''' lowercased copies only, so stored strings keep their case. On an exception the error is
    ''' reported and the array stays partly sorted.
    ''' </summary>
    Public Sub SortStrings(ByRef Arr() As String, Optional bIsSortSame As Boolean = True, Optional bIsFileNameSort As Boolean = False)
        Try
            '////////////////title：数组排序函数
            Dim temp As String = ""
            Dim sIn As String = ""
            Dim sEdit As String = ""
            Dim fstIn As String = ""
            Dim fstEdit As String = ""
            Dim goChange As Boolean = False
            Dim chrIn, chrEdit As String
            Dim jM, jB As Integer

            For jM = 0 To UBound(Arr)
                For jB = jM + 1 To UBound(Arr)
                    '进行冒泡排序
                    goChange = False
                    sIn = Arr(jM)
                    sEdit = Arr(jB)
                    If bIsFileNameSort Then
                        sIn = LCase(sIn)
                        sEdit = LCase(sEdit)
                    End If

' Consumes the shared prefix one character at a time. When both strings start with set characters,
' AlignStringPair rewrites their heads and the loop restarts on the rewritten strings. It stops
' when either string is empty or the first characters differ and are not both in the set.
NextChar:
                    chrIn = Mid(sIn, 1, 1)
                    chrEdit = Mid(sEdit, 1, 1)
                    If chrIn <> "" Then
                        If chrEdit <> "" Then
                            If IsSpecialValue(chrIn) And IsSpecialValue(chrEdit) Then
                                AlignStringPair(sIn, sEdit)
                                GoTo NextChar
                            ElseIf chrIn = chrEdit Then
                                sIn = Right(sIn, Len(sIn) - 1)
                                sEdit = Right(sEdit, Len(sEdit) - 1)
                                GoTo NextChar
                            End If
                        End If
                    End If

                    fstIn = Mid(sIn, 1, 1)
                    fstEdit = Mid(sEdit, 1, 1)
                    If fstIn <> "" AndAlso fstEdit <> "" Then
                        ' When both first characters have Asc codes outside 0 to 256, the
                        ' comparison uses only their ConvertWideChar forms, and the rest of each
                        ' string is dropped.
                        If (Asc(fstIn) < 0 OrElse Asc(fstIn) > 256) AndAlso (Asc(fstEdit) < 0 OrElse Asc(fstEdit) > 256) Then
                            sIn = ConvertWideChar(fstIn)
                            sEdit = ConvertWideChar(fstEdit)
                        End If
                    End If

                    '/////////////得到值大小之后，进行排序
                    If bIsSortSame Then
                        ' Only a strict inequality triggers a swap, so equal keys are never
                        ' exchanged.
                        If sIn > sEdit Then goChange = True
                    Else
                        If sIn < sEdit Then goChange = True
                    End If
                    If goChange Then
                        temp = Arr(jM)
                        Arr(jM) = Arr(jB)
                        Arr(jB) = temp
                    End If
                Next
            Next
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub
    ''' <summary>
    ''' Compares the leading runs of set characters in two strings. Each run length is counted up to
    ''' the first character outside the set. The shorter run is left-padded with resource character
    ''' 21820 to the longer length, so runs of 1 and 3 characters both become 3 and compare position
    ''' by position. The heads are then cut off and, if they differ, replaced by marker 22210 on the
    ''' greater side and 22204 on the smaller side. Equal heads are simply removed.
    ''' </summary>
    Private Sub AlignStringPair(ByRef tempStr1 As String, ByRef tempStr2 As String)
        Try
            Dim plB As Integer, osR As Integer
            Dim [eNum], sNum, difNm As Integer
            Dim o, t As Integer
            plB = Len(tempStr1)

            '////////////提取数字剥离开
            For o = 1 To plB
                If IsSpecialValue(Mid(tempStr1, o, 1)) Then
                    [eNum] = o
                Else
                    Exit For
                End If
            Next

            osR = Len(tempStr2)
            For t = 1 To osR
                If IsSpecialValue(Mid(tempStr2, t, 1)) Then
                    sNum = t
                Else
                    Exit For
                End If
            Next

            difNm = Math.Max([eNum], sNum)
            If [eNum] < sNum Then
                tempStr1 = StrDup(sNum - [eNum], ResourceStrings.StringTable.GetString(21820)) & tempStr1
            End If
            If [eNum] > sNum Then
                tempStr2 = StrDup([eNum] - sNum, ResourceStrings.StringTable.GetString(21820)) & tempStr2
            End If

            Dim head1 As String = Mid(tempStr1, 1, difNm)
            Dim head2 As String = Mid(tempStr2, 1, difNm)
            tempStr1 = Right(tempStr1, Len(tempStr1) - difNm)
            tempStr2 = Right(tempStr2, Len(tempStr2) - difNm)
            If head1 > head2 Then
                tempStr1 = ResourceStrings.StringTable.GetString(22210) & tempStr1
                tempStr2 = ResourceStrings.StringTable.GetString(22204) & tempStr2
            End If
            If head1 < head2 Then
                tempStr1 = ResourceStrings.StringTable.GetString(22204) & tempStr1
                tempStr2 = ResourceStrings.StringTable.GetString(22210) & tempStr2
            End If
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub
    ''' <summary>
    ''' Returns True when the character occurs in resource string 64190. String.Contains also
    ''' returns True for an empty argument, which SortStrings avoids by checking for empty first.
    ''' </summary>
    Private Function IsSpecialValue(ByVal ArrI As String) As Boolean
        Dim LadiB As Boolean
        LadiB = False
        Dim ckDNum As String = ResourceStrings.StringTable.GetString(64190)
        Try
            If ckDNum.Contains(ArrI) Then
                LadiB = True
            End If
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
        Return LadiB
    End Function

    ''' <summary>
    ''' Returns one AreaBounds per area of the range: the start row and column come from the area's
    ''' top-left cell, and the end ones from its last row and column. A Nothing range gives an empty
    ''' list, and an error returns the areas collected so far.
    ''' </summary>
    Public Function GetAreaBounds(ByRef InRng As Range) As List(Of AreaBounds)
        Dim byRowCol As New List(Of AreaBounds)
        Dim aultt As New AreaBounds
        Try
            If InRng Is Nothing Then
                GetAreaBounds = byRowCol
                Exit Function
            Else
                Dim MonthAreas As Range
                '多选区域时报错的解决方法，否则只能读取一个区域中的公式
                For Each MonthAreas In InRng.Areas
                    aultt.StartRow = MonthAreas.Cells(1).Row
                    aultt.StartColumn = MonthAreas.Cells(1).Column
                    aultt.EndRow = MonthAreas.Rows(MonthAreas.Rows.Count).Row
                    aultt.EndColumn = MonthAreas.Columns(MonthAreas.Columns.Count).Column
                    byRowCol.Add(aultt)
                Next
            End If
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
        GetAreaBounds = byRowCol
    End Function
    ''' <summary>
    ''' Inclusive bounds test that returns True at the first area containing the row and column. It
    ''' returns False when no area matches or the list is empty. After a reported exception the
    ''' function returns Boolean's default, False.
    ''' </summary>
    Public Function FindAreaContaining(ByRef aByRowCol As List(Of AreaBounds), ByRef bRowNum As Integer, ByRef bColNum As Integer) As Boolean
        Try
            Dim bFindIn As Boolean = False
            For Each ByRowColI As AreaBounds In aByRowCol
                With ByRowColI
                    If bRowNum < .StartRow Then
                        Continue For
                    ElseIf bRowNum > .EndRow Then
                        Continue For
                    ElseIf bColNum < .StartColumn Then
                        Continue For
                    ElseIf bColNum > .EndColumn Then
                        Continue For
                    Else
                        FindAreaContaining = True
                        Exit Function
                    End If
                End With
            Next
            FindAreaContaining = bFindIn

            Exit Function
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Function
End Module
End Namespace
