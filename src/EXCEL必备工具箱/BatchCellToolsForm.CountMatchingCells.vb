Imports Microsoft.Office.Interop

Namespace EXCEL必备工具箱
    Partial Public Class BatchCellToolsForm
        Inherits Form

        '把公式中引用的单元格替换为其值，返回改写成功的单元格数
        Private Function CountMatchingCells(ByRef zx_area As Excel.Range, ByRef ws As Excel.Worksheet) As Long
            Dim newFormula As String
            Dim cellValue As Object
            Dim x As String, Y As String, refText As String
            Dim inToken As Boolean
            Dim tokenEnd As Integer
            Dim separators As String
            Dim index As Integer
            Dim changed As Boolean
            Dim sepChars As String
            Dim sepPos As List(Of Integer)
            Dim quote As String
            Dim formulaLen As Integer, sepIdx As Integer, nameStart As Integer, nameEnd As Integer
            Dim quoteIdx As Integer, quoteStart As Integer, quoteEnd As Integer
            Dim wb As Excel.Workbook
            Dim tokenStart As Integer
            Dim sheetName As String
            Dim cutText As String = ""
            Dim inString As Boolean, isRef As Boolean
            Dim nextChar As String
            Dim count As Long = 0
            Try
                ' 工作表行数、列数
                Dim rowCount As Integer = ws.Rows.Count
                Dim colCount As Integer = ws.Columns.Count

                For Each cell As Excel.Range In zx_area
                    If Not Validation.ExcelHelper.IsErrorValue(cell.Value) Then
                        ' Every piece of scan state is reset for each cell so nothing carries over
                        ' from the previous formula.
                        newFormula = ""
                        cellValue = Nothing
                        x = CStr(cell.Formula)
                        Y = ""
                        nextChar = ""
                        refText = ""
                        inToken = False
                        tokenStart = 0
                        tokenEnd = 0
                        separators = ResourceStrings.StringTable.GetString(672106)
                        isRef = False
                        inString = False
                        changed = False
                        sepChars = ""
                        sepPos = New List(Of Integer)
                        sheetName = ""
                        quote = ""
                        formulaLen = Len(x)

                        ' Scanning starts at the second character, so the first character of the
                        ' formula text is never copied into newFormula or read as a token.
                        For index = 2 To formulaLen
                            isRef = False
                            Y = Mid(x, index, 1)
                            ' On the last character nextChar becomes the end marker, so the end of
                            ' the formula closes a token the same way a separator does.
                            If index >= Len(x) Then
                                nextChar = ResourceStrings.StringTable.GetString(672150)
                            Else
                                nextChar = Mid(x, index + 1, 1)
                            End If

                            '字符串内外切换
                            If Y = CStr(GetResourceString(25808)) Then inString = Not inString

                            ' Separators are copied through unchanged. sepChars keeps their order
                            ' for the suffix tests below, and sepPos keeps their positions for
                            ' cutting out a sheet name.
                            If separators.Contains(Y) Then
                                inToken = False
                                newFormula = newFormula & Y
                                sepChars = sepChars & Y
                                sepPos.Add(index)
                            ElseIf inToken = False Then
                                inToken = True
                                tokenStart = index
                            ElseIf nextChar = ResourceStrings.StringTable.GetString(672150) OrElse separators.Contains(nextChar) Then
                                isRef = True
                            End If

                            If isRef AndAlso inString Then isRef = False
                            If isRef AndAlso nextChar = ResourceStrings.StringTable.GetString(7862) Then isRef = False
                            If isRef AndAlso (nextChar = ResourceStrings.StringTable.GetString(43570) OrElse nextChar = ResourceStrings.StringTable.GetString(21486)) Then isRef = False
                            If isRef Then
                                If nextChar = ResourceStrings.StringTable.GetString(8970) Then isRef = False
                                ' tokenStart is at least 2, so tokenStart - 1 always points inside
                                ' the formula.
                                If Mid(x, tokenStart - 1, 1) = CStr(GetResourceString(8970)) Then isRef = False
                            End If
                            If isRef AndAlso sepChars.EndsWith(ResourceStrings.StringTable.GetString(21486)) Then isRef = False

                            '引用其他工作表时取出工作表名
                            If isRef AndAlso sepChars.EndsWith(ResourceStrings.StringTable.GetString(50220)) Then
                                If sepChars.EndsWith(ResourceStrings.StringTable.GetString(672160)) OrElse sepChars.EndsWith(CStr(GetResourceString(672172))) Then
                                    isRef = False
                                ElseIf sepChars.EndsWith(ResourceStrings.StringTable.GetString(672182)) Then
                                    ' The quoted sheet name lies between the third-to-last and
                                    ' second-to-last separators. Example: separators at 3 and 10
                                    ' give Mid(x, 4, 6), a six-character name.
                                    quoteIdx = sepPos.Count - 1 - 2
                                    quoteStart = sepPos(quoteIdx)
                                    quoteEnd = sepPos(quoteIdx + 1)
                                    sheetName = Mid(x, quoteStart + 1, quoteEnd - quoteStart - 1)
                                    ' The name and three separator characters were already
                                    ' appended, so they are cut off again. The value then replaces
                                    ' the whole sheet-qualified reference.
                                    cutText = Strings.Right(newFormula, Len(sheetName) + 3)
                                    newFormula = Strings.Left(newFormula, Len(newFormula) - Len(sheetName) - 3)
                                Else
                                    sepIdx = 0
                                    nameStart = 0
                                    nameEnd = 0
                                    ' With only one separator, the name runs from position 2 up to
                                    ' it. Example: a separator at 8 gives Mid(x, 2, 6).
                                    If sepPos.Count = 1 Then
                                        nameStart = 2
                                        nameEnd = sepPos(0)
                                        sheetName = Mid(x, nameStart, nameEnd - nameStart)
                                    Else
                                        sepIdx = sepPos.Count - 1 - 1
                                        nameStart = sepPos(sepIdx)
                                        nameEnd = sepPos(sepIdx + 1)
                                        sheetName = Mid(x, nameStart + 1, nameEnd - nameStart - 1)
                                    End If
                                    ' This removes the copied name and the one separator after it.
                                    cutText = Strings.Right(newFormula, Len(sheetName) + 1)
                                    newFormula = Strings.Left(newFormula, Len(newFormula) - Len(sheetName) - 1)
                                End If
                            End If

                            If isRef Then
                                tokenEnd = index
                                ' The reference is upper-cased before the pattern check and the
                                ' lookup. This upper-cased text is what gets written back when no
                                ' value is substituted.
                                refText = UCase(Mid(x, tokenStart, tokenEnd - tokenStart + 1))
                                ' The sheet's row and column counts are passed as the bounds a
                                ' reference must fit.
                                If Validation.ExcelHelper.MatchPattern(refText, rowCount, colCount) Then
                                    Try
                                        If sheetName = "" Then
                                            cellValue = Validation.ExcelHelper.ReadCellValue(ws.Range(refText).Value, False, False)
                                            ' The quote is chosen before Nothing becomes an empty
                                            ' string, so an empty cell never gets quotes.
                                            quote = ""
                                            If TypeName(cellValue) = ResourceStrings.StringTable.GetString(10292) Then
                                                quote = CStr(GetResourceString(25808))
                                            End If
                                            If cellValue Is Nothing Then cellValue = ""
                                            ' A value of this type that is empty keeps the
                                            ' reference, and the cell is not marked as changed.
                                            If TypeName(cellValue) = ResourceStrings.StringTable.GetString(10292) AndAlso cellValue = "" Then
                                                newFormula = newFormula & refText
                                            Else
                                                newFormula = newFormula & quote & CStr(cellValue) & quote
                                                changed = True
                                            End If
                                        Else
                                            wb = CType(ws.Parent, Excel.Workbook)
                                            If Validation.ExcelHelper.SheetExists(wb, sheetName) Then
                                                cellValue = Validation.ExcelHelper.ReadCellValue(CType(wb.Sheets(sheetName), Excel.Worksheet).Range(refText).Value, False, False)
                                                quote = ""
                                                If TypeName(cellValue) = CStr(GetResourceString(10292)) Then
                                                    quote = CStr(GetResourceString(25808))
                                                End If
                                                If cellValue Is Nothing Then cellValue = ""
                                                If TypeName(cellValue) = CStr(GetResourceString(10292)) AndAlso cellValue = "" Then
                                                    newFormula = newFormula & cutText & refText
                                                Else
                                                    newFormula = newFormula & quote & CStr(cellValue) & quote
                                                    changed = True
                                                End If
                                            Else
                                                newFormula = newFormula & cutText & refText
                                            End If
                                        End If
                                    Catch ex As Exception
                                    End Try
                                Else
                                    If sheetName <> "" Then newFormula = newFormula & cutText
                                    newFormula = newFormula & refText
                                End If
                                ' The sheet name is cleared after each reference so a later
                                ' same-sheet reference does not reuse it.
                                sheetName = ""
                            ElseIf Not separators.Contains(Y) Then
                                If nextChar = ResourceStrings.StringTable.GetString(672150) OrElse separators.Contains(nextChar) Then
                                    tokenEnd = index
                                    refText = Mid(x, tokenStart, tokenEnd - tokenStart + 1)
                                    newFormula = newFormula & refText
                                End If
                            End If
                        Next

                        ' Only cells with at least one substitution are written, and they are
                        ' counted only when the write reports success.
                        If changed Then
                            If TrySetRangeFormula(cell, x, newFormula) Then
                                count = count + 1
                            End If
                        End If
                    End If
                Next
            Catch ex As Exception
                ' Any error stops the remaining cells. The count reached so far is still returned.
                ExcelExport.AddinGlobals.RestoreExcelState()
            End Try
            Return count
        End Function

    End Class
End Namespace
