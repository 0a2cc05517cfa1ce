Imports Excel = Microsoft.Office.Interop.Excel

Namespace OfficeDocumentTools
    Partial Module OfficeAutomation
        ''' <summary>
        ''' The address of the cell reference named by the tag text on the workbook's active sheet,
        ''' or an empty string when the text names no range.
        ''' </summary>
        Private Function GetRangeAddress(ByRef wb As Excel.Workbook, ByVal reference As String) As String
            Try
                Return CStr(wb.ActiveSheet.Range(reference).Address)
            Catch ex As Exception
                Return ""
            End Try
        End Function
    End Module
End Namespace
