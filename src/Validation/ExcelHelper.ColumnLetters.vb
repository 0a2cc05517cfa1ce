' Provides worksheet column-letter conversions and a collector of merged-cell areas for the Excel
' add-in. GetMergedAreaAddresses uses the shared Excel application's find-format search to walk
' merged cells in a range. ColumnIndexToLetters and GetColumnNumber convert between 1-based column
' numbers and letters, capped at 16384 columns. GetLastColumnLetter either returns a stored string
' or joins every column's letters from ColumnIndexToLetters.
Imports Microsoft.Office.Interop

Namespace Validation
Partial Friend Module ExcelHelper
    ''' <summary>
    ''' 获取区域中的所有合并单元格
    ''' </summary>
    ''' <param name="rg">指定区域</param>
    ''' <param name="withAddr">是否包含地址</param>
    Public Function GetMergedAreaAddresses(rg As Excel.Range, Optional withAddr As Boolean = False) As List(Of String)
        Dim addr As String = ""
        Dim merge_addrs As New List(Of String)
        Try
            If rg Is Nothing Then
                Return Nothing
            End If
            Dim sht = DirectCast(rg.Parent, Excel.Worksheet)
            ' A one-cell range is widened with the sheet's bottom-right cell so the Find below
            ' runs over more than that single cell.
            If rg.Rows.Count = 1 AndAlso rg.Columns.Count = 1 Then
                rg = ExcelExport.AddinGlobals.ExcelApp.Union(rg, sht.Cells(sht.Rows.Count, sht.Columns.Count))
            End If
            ' Clearing first keeps earlier find-format settings from narrowing the search, so only
            ' the merge flag applies.
            ExcelExport.AddinGlobals.ExcelApp.FindFormat.Clear()
            ExcelExport.AddinGlobals.ExcelApp.FindFormat.MergeCells = True
            With rg
                ' An empty search text with the format flag set matches cells by format alone,
                ' here merged cells.
                Dim fnd = .Find("", , , , , Excel.XlSearchDirection.xlNext, , , True)
                If fnd IsNot Nothing Then
                    Dim first_addr = fnd.Address
                    Do
                        If Not withAddr Then
                            addr = fnd.MergeArea.Address(False, False)
                        Else
                            addr = fnd.MergeArea.Cells(1).Address & ":" &
                                   fnd.MergeArea.Cells(1).Address & ":" &
                                   fnd.MergeArea.Rows.Count & ":" & fnd.MergeArea.Columns.Count
                        End If
                        ' The same merged area can be reached through more than one of its cells,
                        ' so each address is added once.
                        If Not merge_addrs.Contains(addr) Then
                            merge_addrs.Add(addr)
                        End If
                        ' FindNext-style searching wraps around, so the loop ends when it returns
                        ' to the first hit.
                        fnd = .Find("", fnd, , , , Excel.XlSearchDirection.xlNext, , , True)
                    Loop While fnd IsNot Nothing AndAlso fnd.Address <> first_addr
                End If
            End With
        Catch ex As Exception
            ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
        End Try
        Return merge_addrs
    End Function
    ''' <summary>
    ''' 返回一个递增的单元格列标的字符串
    ''' </summary>
    Public Function GetLastColumnLetter(Optional reversed As Boolean = True) As String
        Dim ret As String = ""
        Dim cols As String = ""
        Dim cs As String = ""
        Dim cnt As Integer
        Dim max_cnt As Integer
        Try
            If reversed Then
                ret = ResourceStrings.StringTable.GetString(62710)
            Else
                max_cnt = 16384
                For cnt = 1 To max_cnt
                    cs = ColumnIndexToLetters(cnt)
                    cols = cols & cs & ResourceStrings.StringTable.GetString(12048)
                Next
                ' Drops the final character, the separator appended after the last column.
                ret = Left(cols, Len(cols) - 1)
            End If
        Catch ex As Exception
        End Try
        Return ret
    End Function
    ''' <summary>
    ''' 将数字转为列标
    ''' </summary>
    Public Function ColumnIndexToLetters(colIndex As Integer) As String
        Dim letters As String = ""
        Try
            Dim remainder As Integer
            Do While colIndex > 0
                ' A remainder of 0 is treated as 26 ("Z") because letters have no zero digit. For
                ' 52: 52 mod 26 is 0, giving "Z", then (52 - 26) / 26 = 1, giving "A", so the
                ' result is "AZ". For 28 the result is "AB". Zero or negative input returns "".
                remainder = colIndex Mod 26
                If remainder = 0 Then
                    remainder = 26
                End If
                letters = Chr(remainder + 64) & letters
                colIndex = CInt((colIndex - remainder) / 26)
            Loop
        Catch ex As Exception
        End Try
        Return letters
    End Function
    ''' <summary>
    ''' 将列标转为数字
    ''' </summary>
    Public Function GetColumnNumber(param As String) As Integer
        Dim col As Integer = 0
        Try
            If String.IsNullOrEmpty(param) Then
                Return 0
            End If
            param = param.ToUpper
            If param.StartsWith(ResourceStrings.StringTable.GetString(50872)) Then
                param = Right(param, Len(param) - 1)
            End If
            Dim Multi As Integer = 1
            Dim letter As Integer
            ' Reads right to left with weights 1, 26, 676. For "AB": B adds 2, A adds 26, giving
            ' 28. Any non-letter, or a total above 16384, returns 0.
            For i As Integer = param.Length To 1 Step -1
                letter = Asc(Mid(param, i, 1))
                If letter < 65 OrElse letter > 90 Then
                    Return 0
                End If
                col = col + (letter - 64) * Multi
                If col > 16384 Then
                    Return 0
                End If
                Multi = Multi * 26
            Next
        Catch ex As Exception
        End Try
        Return col
    End Function
End Module
End Namespace
