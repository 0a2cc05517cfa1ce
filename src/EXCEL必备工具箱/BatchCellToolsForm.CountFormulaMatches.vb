Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class BatchCellToolsForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Rewrites, in place, each non-empty cell whose formula matches the prefix and suffix
        ''' checks. Returns how many cells matched, including those left unchanged.
        ''' </summary>
        Private Function CountFormulaMatches(ByVal cells As Excel.Range) As Long
            Dim count As Long = 0
            Dim formulaText As String = ""
            Dim ch As String = ""
            Dim depth As Integer = 0
            Dim commaPos As Integer = 0
            Dim i As Integer

            Try
                For Each r As Excel.Range In cells
                    If Not Validation.ExcelHelper.IsEmptyValue(r.Value) Then
                        formulaText = r.Formula
                        ' The formula is upper-cased before the check, so resource text 127572
                        ' must be upper case to match.
                        If UCase(formulaText).StartsWith(ResourceStrings.StringTable.GetString(127572)) Then
                            If formulaText.EndsWith(ResourceStrings.StringTable.GetString(7412)) Then
                                depth = 0
                                commaPos = 0
                                ' Scans from the end, so the final character sets depth to 1. The
                                ' string 7412 raises depth and 7862 lowers it, so only a 12048
                                ' separator in the outermost call is taken.
                                For i = Len(formulaText) To 1 Step -1
                                    ch = Mid(formulaText, i, 1)
                                    If ch = ResourceStrings.StringTable.GetString(7412) Then
                                        depth = depth + 1
                                    ElseIf ch = ResourceStrings.StringTable.GetString(7862) Then
                                        depth = depth - 1
                                    ElseIf depth = 1 And ch = ResourceStrings.StringTable.GetString(12048) Then
                                        ' Stops at the rightmost outer separator, so everything
                                        ' left of it is kept.
                                        commaPos = i
                                        Exit For
                                    End If
                                Next
                                If commaPos > 0 Then
                                    formulaText = Strings.Left(formulaText, commaPos - 1)
                                    ' Drops the first 7 characters, which must equal the length of
                                    ' the prefix checked above. For example, with the separator at
                                    ' position 21, Left keeps 20 characters and Right keeps the
                                    ' last 13.
                                    formulaText = Strings.Right(formulaText, Len(formulaText) - 7)
                                    ' A numeric leftover is written as a plain value; anything
                                    ' else gets the 43628 text prepended.
                                    If Not IsNumeric(formulaText) Then
                                        formulaText = ResourceStrings.StringTable.GetString(43628) & formulaText
                                    End If
                                    r.Formula = formulaText
                                End If
                                ' Also counted when no outer separator was found and the cell is
                                ' unchanged.
                                count = count + 1
                            End If
                        End If
                    End If
                Next
            Catch ex As Exception
                ' Any failure ends the loop and is passed on to the caller. Cells already rewritten
                ' stay rewritten.
                ExcelExport.AddinGlobals.RestoreExcelState()
                Throw
            End Try
            Return count
        End Function
    End Class
End Namespace
