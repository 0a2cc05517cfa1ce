Namespace EXCEL必备工具箱
Partial Public Class WordTableImportForm
    Inherits System.Windows.Forms.Form

    '文档创作——Word查找表格
    Private Function FindTable(ByRef doc As Microsoft.Office.Interop.Word.Document, ByRef record As ExportRecord) As Microsoft.Office.Interop.Word.Table
        Dim tb As Microsoft.Office.Interop.Word.Table = Nothing
        Try
            ' Word collections are 1-based. An index past the count returns Nothing here, while
            ' zero or negative indices throw and are caught below.
            If record.TableIndex > doc.Tables.Count Then
                Return Nothing
            End If
            Dim target As Microsoft.Office.Interop.Word.Table = doc.Tables(record.TableIndex)
            ' In VB a Nothing keyword compares equal to "", so it also skips the nested lookup.
            If record.Keyword <> "" Then
                Dim c As Microsoft.Office.Interop.Word.Cell = GetCell(target, record.RowIndex, record.ColumnIndex)
                ' If the cell cannot be located, the outer table is returned instead of failing.
                If c IsNot Nothing Then
                    '单元格内的嵌套表格
                    If record.NestedTableIndex <= c.Tables.Count Then
                        target = c.Tables(record.NestedTableIndex)
                    Else
                        Return Nothing
                    End If
                End If
            End If
            ' tb is set only after every step succeeds, so any exception leaves the result
            ' Nothing.
            tb = target
        Catch ex As Exception
        End Try
        Return tb
    End Function

    '文档创作——Word定位单元格
    Private Function GetCell(ByRef t As Microsoft.Office.Interop.Word.Table, ByVal i As Integer, ByVal j As Integer) As Microsoft.Office.Interop.Word.Cell
        Dim result As Microsoft.Office.Interop.Word.Cell = Nothing
        Try
            ' Indices outside the table make Word throw, and the caller gets Nothing instead.
            result = t.Cell(i, j)
        Catch ex As Exception
        End Try
        Return result
    End Function

    Private Function FormatAsText(ByVal t As String) As String
        Dim result As String = t
        Try
            If (Len(result) > 11 AndAlso Not result.Contains("")) OrElse Mid(result, 1, 1) = "" Then
                result = "" & result
            End If
        Catch ex As Exception
        End Try
        Return result
    End Function

    Private Structure ExportRecord
        Public Title As String
        ''' <summary>
        ''' These indices are 1-based, matching Word's collections.
        ''' </summary>
        Public TableIndex As Integer            '文档中的表格序号
        Public RowIndex As Integer              '单元格所在行
        Public ColumnIndex As Integer           '单元格所在列
        Public Label As String
        Public NestedTableIndex As Integer      '单元格内嵌套表格的序号
        Public Offset As Integer
        Public Length As Integer
        Public Keyword As String                '关键词（不为空时查找单元格内的嵌套表格）
    End Structure

End Class
End Namespace
