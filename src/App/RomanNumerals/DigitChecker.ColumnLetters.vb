' Provides helpers for worksheet merged cells and column labels. One scans a range with Excel's
' format-based Find and collects each merge area once, either as an A1 address or as a key of the
' form row_column_rows_columns. The others convert between column numbers and letters in bijective
' base 26, or join the labels of columns 1 to 16384 using GetRangeByIndex. The scan changes the
' application-wide FindFormat and leaves MergeCells set after it returns.
Imports Excel = Microsoft.Office.Interop.Excel

Namespace App.RomanNumerals
    Partial Module DigitChecker

        ''' <summary>
        ''' 获取选中区域内所有合并单元格的地址，以列表返回，可选是否去掉合并格地址
        ''' </summary>
        ''' <param name="rng"></param>
        ''' <param name="noMergeAddress">true不要合并地址，只要左上角的行号、列号及合并的行数、列数</param>
        ''' <returns></returns>
        Public Function CollectMergedAddresses(rng As Excel.Range, Optional noMergeAddress As Boolean = False) As List(Of String)
            Dim s As String = ""
            Dim lst As New List(Of String)
            Try
                If rng Is Nothing Then
                    Return Nothing
                End If
                Dim currentWbsht As Excel.Worksheet = rng.Parent

                ' A one-cell range is joined with the sheet's bottom-right cell before the search
                ' begins.
                If rng.Rows.Count = 1 AndAlso rng.Columns.Count = 1 Then
                    rng = AppContext.AppContext.app.Union(rng, currentWbsht.Cells(currentWbsht.Rows.Count, currentWbsht.Columns.Count))
                End If
                ' Clearing FindFormat first means any earlier format criteria are dropped, so
                ' MergeCells is the only format Find matches.
                AppContext.AppContext.app.FindFormat.Clear()
                AppContext.AppContext.app.FindFormat.MergeCells = True
                With rng
                    ' Searching for an empty string with SearchFormat set matches cells by their
                    ' format rather than by their contents.
                    Dim rngF As Excel.Range = .Find("", SearchFormat:=True)
                    Dim sad As String '保存地址
                    If rngF IsNot Nothing Then
                        ' Find wraps around the range, so the first hit's address is saved and the
                        ' loop stops when the search returns to it.
                        sad = rngF.Address
                        Do
                            If noMergeAddress = False Then
                                s = rngF.MergeArea.Address(False, False)
                            Else
                                ' For a merge over B3:D4 this gives "3_2_2_3": first row 3, first
                                ' column 2, 2 rows and 3 columns.
                                s = rngF.MergeArea.Cells(1).Row & "_" & rngF.MergeArea.Cells(1).Column & "_" & rngF.MergeArea.Rows.Count & "_" & rngF.MergeArea.Columns.Count
                            End If
                            ' Contains keeps each address or key in the list only once.
                            If Not lst.Contains(s) Then lst.Add(s)
                            rngF = .Find("", rngF, SearchFormat:=True)
                        Loop While rngF IsNot Nothing AndAlso rngF.Address <> sad
                    End If
                End With
            Catch ex As Exception
                ' Any error is swallowed, so the caller gets whatever was collected before the
                ' failure.
                AppContext.AppContext.TryCloseClipboard()
            End Try
            Return lst
        End Function
        ''' <summary>
        ''' 得到列标字符串：为True时返回固定地址，否则返回全部16384列的列标，用分隔符连接
        ''' </summary>
        ''' <param name="WantGetColumnLabel"></param>
        ''' <returns ></returns>
        Public Function BuildSheetRangeAddress(Optional WantGetColumnLabel As Boolean = True) As String
            BuildSheetRangeAddress = ""
            Dim s As String = ""
            Dim cl As String = ""
            Try
                If WantGetColumnLabel Then
                    BuildSheetRangeAddress = ":"
                Else
                    Dim maxColumn As Integer = 16384
                    For i As Integer = 1 To maxColumn
                        cl = GetRangeByIndex(i)
                        s = s & cl & ","
                    Next
                    ' Left drops the trailing comma left by the loop.
                    BuildSheetRangeAddress = Left(s, Len(s) - 1)
                End If
            Catch ex As Exception
            End Try
        End Function
        ''' <summary>
        ''' 把数字转换成 excel的列标如ABC
        ''' </summary>
        ''' <param name="columnnumber"></param>
        ''' <returns></returns>
        Public Function ColumnNumberToLetters(ByVal columnnumber As Integer) As String
            Dim cl As Integer
            ColumnNumberToLetters = ""
            Try
                ' Example: 28 gives remainder 2, which is "B", then (28-2)/26 = 1, which is "A",
                ' so the result is "AB". For 52 the remainder 0 becomes 26 ("Z"), giving "AZ".
                ' Zero or a negative input returns "".
                Do While columnnumber > 0
                    cl = columnnumber Mod 26

                    If cl = 0 Then
                        cl = 26
                    End If
                    ColumnNumberToLetters = Chr(cl + 64) & ColumnNumberToLetters
                    columnnumber = CInt((columnnumber - cl) / 26)

                Loop
            Catch ex As Exception
            End Try

        End Function
        ''' <summary>
        ''' 把excel列名转换成数字如:aa，无效或超出16384时返回0
        ''' </summary>
        ''' <param name="ColumnName"></param>
        Public Function LettersToColumnNumber(ByVal ColumnName As String) As Integer
            Dim result As Integer = 0
            Dim multiplier As Integer, a As Integer, cl1 As Integer
            Try
                If String.IsNullOrEmpty(ColumnName) Then
                    Return 0
                End If
                ColumnName = UCase(ColumnName)
                ' Only one leading "$" is removed, so "$AB" is read as "AB".
                If ColumnName.StartsWith("$") Then ColumnName = Right(ColumnName, Len(ColumnName) - 1)
                multiplier = 1
                For a = Len(ColumnName) To 1 Step -1

                    cl1 = Asc(Mid(ColumnName, a, 1))
                    ' Any character outside A–Z after upper-casing makes the whole name invalid.
                    If cl1 < 65 OrElse cl1 > 90 Then
                        Return 0
                    End If
                    result = result + (cl1 - 64) * multiplier
                    ' The limit is checked at each step. "XFD" gives 4 + 6·26 + 24·676 = 16384,
                    ' while "XFE" reaches 16385 and returns 0.
                    If result > 16384 Then
                        Return 0
                    End If
                    multiplier = multiplier * 26

                Next a
            Catch ex As Exception
            End Try
            Return result

        End Function
    End Module
End Namespace
