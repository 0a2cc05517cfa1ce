' Checks whether every cell in a single-column block of a worksheet holds the same value,
' returning the string from GetString if so and an empty string otherwise.
Imports Microsoft.Office.Interop.Excel

Namespace ExcelExport
    Partial Friend Module ExcelExporter

        Private Function FindValueInRange(ByRef sheet As Worksheet,
                ByVal column As Integer, ByVal firstRow As Integer,
                ByVal rowCount As Integer) As String
            Dim result As String
            Dim values As Object(,)
            Dim firstValue As Object
            Dim allSame As Boolean
            Dim i As Integer
            result = ""
            Try
                ' A one-cell range's Value is not a 2-D array, so the cast below needs at least
                ' two rows.
                If rowCount <= 1 Then
                    Return ""
                End If
                ' Reading the block in one call gives a 1-based array, so rows run 1 to rowCount
                ' in column 1.
                values = CType(sheet.Range(sheet.Cells(firstRow, column),
                    sheet.Cells(firstRow + rowCount - 1, column)).Value, Object(,))
                firstValue = values(1, 1)
                allSame = True
                For i = 2 To rowCount
                    ' Stops at the first row whose text or value differs from row 1.
                    If CStr(values(i, 1)) <> CStr(firstValue) OrElse values(i, 1) <> firstValue Then
                        allSame = False
                        Exit For
                    End If
                Next
                If allSame Then
                    result = GetString(693902)
                End If
            Catch ex As Exception
            End Try
            ' Any exception leaves result empty, so a failure looks the same as differing values.
            Return result
        End Function

    End Module
End Namespace
