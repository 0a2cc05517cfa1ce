' Helpers for Excel ranges: one gathers the distinct merged areas inside a range, using the shared
' application's FindFormat and a Find loop that wraps around to its first hit. Another returns
' either a resource string or 16384 comma-joined values. The last two convert between column
' numbers and column letters in base 26 with no zero digit, and the letters-to-number conversion
' is capped at 16384.
Imports Microsoft.Office.Interop

Namespace ExcelHelpers
Partial Module RangeHelpers

    ''' <summary>
    ''' 获取指定区域内的所有合并单元格区域
    ''' </summary>
    ''' <param name="rng">需要检查的区域</param>
    ''' <param name="合并单元格显示地址">为True时返回首个单元格的信息及合并区域的行数和列数</param>
    ''' <returns>返回合并单元格区域的列表</returns>
    Public Function GetMergedAreaAddresses(ByVal rng As Excel.Range, Optional ByVal 合并单元格显示地址 As Boolean = False) As List(Of String)
        Dim SS As String = ""
        Dim 合并单元格区域 As New List(Of String)
        Try
            ' A Nothing range gives Nothing, not an empty list.
            If rng Is Nothing Then Return Nothing
            Dim ws As Excel.Worksheet = CType(rng.Parent, Excel.Worksheet)  '将Range的父级转换为Worksheet
            If rng.Rows.Count = 1 AndAlso rng.Columns.Count = 1 Then
                ' A single cell is joined with the sheet's bottom-right cell, so Find runs over a
                ' multi-cell range.
                rng = ExcelHost.ApplicationState.app.Union(rng, ws.Cells(ws.Rows.Count, ws.Columns.Count))
            End If
            ' FindFormat is application-wide, so it is cleared before MergeCells is set; with
            ' SearchFormat:=True and What:="" any merged cell matches.
            ExcelHost.ApplicationState.app.FindFormat.Clear()
            ExcelHost.ApplicationState.app.FindFormat.MergeCells = True
            Dim fx As Excel.Range = rng
            With fx
                Dim find As Excel.Range = .Find(What:="", SearchDirection:=Excel.XlSearchDirection.xlNext, SearchFormat:=True)      ' Initializes Find
                If find IsNot Nothing Then
                    ' The first hit's address ends the loop once Find wraps back to it.
                    Dim fAddress As String = find.Address
                    Do
                        If 合并单元格显示地址 = False Then
                            SS = find.MergeArea.Address(False, False)
                        Else
                            SS = CallByName(find.MergeArea.Cells(1), StringResources.ComponentInitializer.GetString(43576), CallType.Get) & ":" & CallByName(find.MergeArea.Cells(1), StringResources.ComponentInitializer.GetString(8936), CallType.Get) & ":" & find.MergeArea.Rows.Count & ":" & find.MergeArea.Columns.Count
                        End If
                        ' Find can land in the same merged area more than once, so only new
                        ' strings are added.
                        If 合并单元格区域.Contains(SS) = False Then
                            合并单元格区域.Add(SS)
                        End If

                        find = .Find(What:="", After:=find, SearchDirection:=Excel.XlSearchDirection.xlNext, SearchFormat:=True)
                    Loop While find IsNot Nothing AndAlso find.Address <> fAddress
                End If
            End With
        Catch ex As Exception
            ' On error the Excel state is restored and whatever was collected so far is returned.
            ExcelHost.AddinGlobals.RestoreExcelState()
        End Try
        Return 合并单元格区域
    End Function

    ''' <summary>
    ''' usePreset为True时返回预设的字符串，否则将1到16384各项依次以逗号连接后返回
    ''' </summary>
    ''' <returns></returns>
    Public Function GetLastColumnAddress(Optional usePreset As Boolean = True) As String
        Dim mm, i As Integer
        Dim rnstr, ss As String
        GetLastColumnAddress = ""
        ss = ""
        rnstr = ""
        Try
            If usePreset = False Then
                mm = 16384
                For i = 1 To mm
                    rnstr = CStr(GetObjectById(i))
                    ss = ss + rnstr + ","
                Next
                ' Left drops the trailing comma left by the loop.
                GetLastColumnAddress = Left(ss, Len(ss) - 1)
            Else
                GetLastColumnAddress = StringResources.ComponentInitializer.GetString(62568)
            End If
        Catch ex As Exception
        End Try
        Return GetLastColumnAddress
    End Function

    ''' <summary>
    ''' 给出列号，返回列名
    ''' </summary>
    ''' <param name="columnNumber">列号</param>
    ''' <returns></returns>
    Public Function ColumnNumberToLetters(columnNumber As Integer) As String
        Dim s As String = ""
        Dim i As Integer
        Try
            Do While columnNumber > 0
                i = columnNumber Mod 26
                ' There is no zero digit, so a remainder of 0 means "Z"; for 52, i=26 gives "Z",
                ' then (52-26)/26=1 gives "A", so the result is "AZ".
                If i = 0 Then
                    i = 26
                End If
                s = ChrW(i + 64) + s
                ' For 28, i=2 gives "B", then (28-2)/26=1 gives "A", so the result is "AB"; zero
                ' or negative input returns "".
                columnNumber = ((columnNumber - i) / 26)
            Loop
        Catch ex As Exception
        End Try
        Return s
    End Function

    ''' <summary>
    ''' 将A、AA等列字母序列转换为列索引。例如，"A"对应1，"AA"对应27.
    ''' </summary>
    ''' <param name="columnLetters">列字母序列</param>
    ''' <returns>列索引</returns>
    Public Function ColumnLettersToNumber(columnLetters As String) As Integer
        Dim mm11, factor, charCode As Integer
        ColumnLettersToNumber = 0
        Try
            If String.IsNullOrEmpty(columnLetters) Then Return 0
            columnLetters = UCase(columnLetters)
            ' Only one leading "$" is removed.
            If columnLetters.StartsWith("$") Then
                columnLetters = Right(columnLetters, Len(columnLetters) - 1)
            End If
            factor = 1
            ' Digits are read from right to left with factor 1, 26, 676; for "AB", 2*1 + 1*26 =
            ' 28.
            For mm11 = columnLetters.Length To 1 Step -1
                charCode = Asc(Mid(columnLetters, mm11, 1))
                ' Any character outside A–Z makes the whole result 0.
                If charCode < 65 Then Return 0
                If charCode > 90 Then Return 0
                ColumnLettersToNumber = ColumnLettersToNumber + (charCode - 64) * factor
                ' Totals above 16384 give 0.
                If ColumnLettersToNumber > 16384 Then Return 0
                factor = factor * 26
            Next
        Catch ex As Exception
        End Try
        Return ColumnLettersToNumber
    End Function

End Module
End Namespace
