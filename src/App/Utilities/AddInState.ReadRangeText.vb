' Checks a run of cells in one worksheet column and returns a message when every row matches the
' first, otherwise an empty string.
Imports Microsoft.Office.Interop.Excel

Namespace App.Utilities
Partial Module AddInState
    Private Function ReadRangeText(ByRef 检索工作表 As Worksheet, ByVal columnIndex As Integer, ByVal startRow As Integer,
                                   ByVal rowCount As Integer) As String
        ReadRangeText = ""
        Try
            ' A single row has nothing to compare against, so the result stays empty.
            If rowCount > 1 Then
                Dim 合并单元格地址信息(,) As Object
                Dim firstValue As Object
                Dim bolIsBreak As Boolean
                合并单元格地址信息 = CType(检索工作表.Range(检索工作表.Cells(startRow, columnIndex), 检索工作表.Cells(startRow + rowCount - 1, columnIndex)).Value,
                                   Object(,))
                firstValue = 合并单元格地址信息(1, 1)
                bolIsBreak = True
                ' Any row that differs from the first, by text or by value, clears the flag and
                ' stops the scan.
                For ddd As Integer = 2 To rowCount
                    If CStr(合并单元格地址信息(ddd, 1)) <> CStr(firstValue) Then
                        bolIsBreak = False
                        Exit For
                    End If
                    If 合并单元格地址信息(ddd, 1) <> firstValue Then
                        bolIsBreak = False
                        Exit For
                    End If
                Next
                If bolIsBreak Then
                    ReadRangeText = "不是合并列，不允许插入新數據，请重新检查模板是否完整或者下载最新版本模板。"
                End If
            Else
                ReadRangeText = ""
                Exit Function
            End If
        Catch ex As Exception
        End Try
    End Function

End Module
End Namespace
