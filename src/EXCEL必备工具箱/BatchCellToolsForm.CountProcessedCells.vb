Imports System.Text
Imports System.Text.RegularExpressions
Imports Microsoft.Office.Interop
Namespace EXCEL必备工具箱
Partial Public Class BatchCellToolsForm
    Inherits Form

    Private Function CountProcessedCells(ByRef topicRng As Excel.Range, ByVal wideSpacing As Boolean) As Long
        Dim fohn As Long = 0
        Dim cellText As String = ""
        Dim separator As String = ResourceStrings.StringTable.GetString(470314)
        If wideSpacing Then separator = CStr(GetResourceString(92354))
        Try
            If topicRng Is Nothing Then Return 0
            ' topicRng is ByRef, so the caller's variable is replaced by this trimmed range.
            topicRng = Validation.ExcelHelper.LimitToUsedRange(topicRng, 7)
            If topicRng Is Nothing Then Return 0
            For Each plc As Excel.Range In topicRng
                cellText = CStr(Validation.ExcelHelper.ReadCellValue(plc.Value, False, False))
                If cellText <> "" Then
                    cellText = Replace(cellText, ResourceStrings.StringTable.GetString(7406), "")
                    '**** 只处理两个双字节字符的内容 ****
                    If Len(cellText) = 2 Then
                        ' A two-character string taking four bytes in this encoding means both
                        ' characters are double-byte; any single-byte character gives a lower
                        ' count and the cell is skipped.
                        If Encoding.GetEncoding(CStr(GetResourceString(234428))).GetByteCount(cellText) = 4 Then
                            cellText = Mid(cellText, 1, 1) & separator & Mid(cellText, 2, 1)
                            plc.Value = cellText
                            fohn = fohn + 1
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            ' The cells changed before the error keep their new values, and their count is still
            ' returned.
            AppContext.AddinGlobals.ReportError()
        End Try
        Return fohn
    End Function

    Private Function ReplaceMatchesInRange(ByRef topicRng As Excel.Range, ByRef pattern As Regex) As Integer
        Dim matches As MatchCollection
        Dim x As Integer
        Dim match As Match
        Dim fho As Integer = 0
        Try
            Dim cellText As String = ""
            Dim replacement As String = ""
            Dim result As String = ""
            Dim decimals As Integer = 0
            cellText = CStr(topicRng.Value)
            result = cellText
            If Len(cellText) >= 2 Then
                matches = pattern.Matches(cellText)
                If matches.Count > 0 Then
                    '******从后向前处理，避免替换后位置变化******
                    For x = matches.Count - 1 To 0 Step -1
                        match = matches(x)
                        If IsNumeric(match.Value) Then
                            decimals = -1
                            If InStr(match.Value, CStr(GetResourceString(16858)), CompareMethod.Binary) > 0 Then
                                If Math.Abs(CDbl(match.Value)) > 999 Then
                                    ' Counts the characters after the marker: a seven-character
                                    ' match with the marker at position 5 gives 2 decimals.
                                    decimals = Len(match.Value) - InStr(match.Value, ResourceStrings.StringTable.GetString(16858), CompareMethod.Binary)
                                End If
                            ElseIf CDbl(match.Value) > 999 Then
                                ' match.Index is zero-based and Mid is one-based, so this reads
                                ' the character just after the match.
                                If Mid(cellText, match.Index + 1 + match.Length, 1) <> CStr(GetResourceString(79684)) Then
                                    decimals = 0
                                End If
                            ElseIf CDbl(match.Value) < -999 Then
                                decimals = 0
                            End If
                            ' A value of -1 leaves the match unchanged, so only numbers beyond
                            ' ±999 are rewritten.
                            If decimals >= 0 Then
                                If decimals = 0 Then
                                    replacement = String.Format(ResourceStrings.StringTable.GetString(671736), CDbl(match.Value))
                                Else
                                    replacement = String.Format(ResourceStrings.StringTable.GetString(671758) & StrDup(decimals, ResourceStrings.StringTable.GetString(21820)) & ResourceStrings.StringTable.GetString(47348), CDbl(match.Value))
                                End If
                                result = Strings.Left(result, match.Index) & replacement & Strings.Right(result, Len(result) - match.Index - match.Length)
                                fho = fho + 1
                            End If
                        End If
                    Next
                    ' This writes the cell whenever there was a match, even if nothing was
                    ' replaced.
                    topicRng.Value = result
                End If
                matches = Nothing
                Return fho
            End If
        Catch ex As Exception
            AddinGlobals.RestoreExcelState()
            Throw
        End Try
        ' Reached for text shorter than two characters.
        Return 0
    End Function

End Class
End Namespace
