Imports Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Public Class DuplicateValuesForm
    Inherits System.Windows.Forms.Form

    '标记高亮颜色
    Private Function HighlightCellWords(ByRef selection As Range, ByVal cell As Object, ByRef listpp As List(Of Object), ByVal color As Integer, ByVal isSavelistpp As Boolean, ByVal isHighlightWrongText As Boolean, ByVal 比对错误单元格高亮回显 As Boolean, ByRef tempList As List(Of Object), ByVal 是否解析单元格 As Boolean) As Boolean
        ' Result stays False when any step throws, so the caller can tell a failed cell from one
        ' that was handled.
        Dim Result As Boolean = False
        Try
            If TypeName(cell) <> DirectCast(GetResourceObject(10292), String) Then
                ' The whole value is looked up in listpp. A first sighting is only recorded in
                ' tempList; it is coloured on a later sighting or when 比对错误单元格高亮回显 is set.
                If listpp.Contains(cell) Then
                    If tempList.Contains(cell) OrElse 比对错误单元格高亮回显 Then
                        selection.Interior.Color = color
                    End If
                    If Not tempList.Contains(cell) Then
                        tempList.Add(cell)
                    End If
                End If
            Else
                For Each item As String In listpp
                    ' The text is reset for each listed word, so every word scans the full cell
                    ' text.
                    Dim celltext As String = CStr(cell)
                    Dim count As Integer = 0
                    Dim start As Integer = 0
                    If isSavelistpp Then
                        celltext = TextFunctions.Transform(celltext, TextFunctions.Trimmed)
                    End If
                    ' celltext keeps only what follows each match, while start holds that match's
                    ' 1-based end in the full text. For "abcab" and "ab", start becomes 2 then 5,
                    ' so characters 1 and 4 are coloured.
                    Do While celltext.Contains(item)
                        count = InStr(celltext, item, CompareMethod.Binary)
                        celltext = Strings.Right(celltext, Len(celltext) - count - Len(item) + 1)
                        start = start + (count + Len(item) - 1)
                        ' In this mode only the first occurrence of each word is coloured, once
                        ' across all calls that share tempList.
                        If 是否解析单元格 AndAlso 比对错误单元格高亮回显 Then
                            If Not tempList.Contains(item) Then
                                selection.Characters(start - Len(item) + 1, Len(item)).Font.Color = color
                                tempList.Add(item)
                            End If
                        Else
                            If tempList.Contains(item) OrElse 比对错误单元格高亮回显 Then
                                selection.Characters(start - Len(item) + 1, Len(item)).Font.Color = color
                            End If
                            If Not tempList.Contains(item) Then
                                tempList.Add(item)
                            End If
                        End If
                    Loop
                Next
            End If
            Result = True
        Catch ex As Exception
            RefreshResources()
        End Try
        Return Result
    End Function

    '结果写入到单元格
    Private Function RemoveListedWords(ByRef selection As Range, ByVal cell As Object, ByRef listpp As List(Of Object), ByVal isSavelistpp As Boolean, ByVal isHighlightWrongText As Boolean, ByVal Separator As String, ByVal 比对错误单元格高亮回显 As Boolean, ByRef tempList As List(Of Object)) As Boolean
        Dim Result As Boolean = False
        Try
            If TypeName(cell) <> DirectCast(GetResourceObject(10292), String) Then
                If listpp.Contains(cell) Then
                    If tempList.Contains(cell) OrElse 比对错误单元格高亮回显 Then
                        selection.Value = Nothing
                    End If
                    If Not tempList.Contains(cell) Then
                        tempList.Add(cell)
                    End If
                End If
            Else
                Dim item As String = CStr(cell)
                Dim resultText As String = ""
                Dim 已有内容 As Boolean = False
                Dim 关键词只统计一次 As String() = DirectCast(CombineText(item, Separator), String())
                For Count As Integer = 0 To UBound(关键词只统计一次, 1)
                    Dim temp1 As String = 关键词只统计一次(Count)
                    If isHighlightWrongText Then
                        temp1 = TextFunctions.Transform(temp1, TextFunctions.Trimmed)
                    End If
                    If isSavelistpp Then
                        temp1 = TextFunctions.Transform(temp1, TextFunctions.Trimmed)
                    End If
                    ' The lookup uses the transformed part, but the untransformed part is written
                    ' back.
                    If listpp.Contains(temp1) Then
                        ' A listed part is kept only on its first sighting with 比对错误单元格高亮回显 off.
                        ' Unlisted parts are always kept.
                        If Not tempList.Contains(temp1) AndAlso Not 比对错误单元格高亮回显 Then
                            resultText &= IIf(已有内容, Separator, "") & 关键词只统计一次(Count)
                            已有内容 = True
                        End If
                        If Not tempList.Contains(temp1) Then
                            tempList.Add(temp1)
                        End If
                    Else
                        resultText &= IIf(已有内容, Separator, "") & 关键词只统计一次(Count)
                        已有内容 = True
                    End If
                Next
                ' The cell is written only when a part was dropped.
                If resultText <> item Then
                    selection.Value = resultText
                End If
            End If
            Result = True
        Catch ex As Exception
            AppContext.ErrorReporter.ReportError()
        End Try
        Return Result
    End Function

End Class

End Namespace
