Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    ' The separator box, the busy state and the text-to-sheet step
    ' its TXT tab calls.
    Partial Public Class CsvConverterForm
        Private Function GetTxtComFgf(f As CsvConverterForm) As ComboBox
            Return f.TXTcomFGF
        End Function

        Private Function FindSetting(fileName As String) As String
            Return ExcelExport.AddinGlobals.GetParentPath(fileName)
        End Function

        Private Sub SetRunning(Optional busy As Boolean = False)
            TabControl1.Enabled = Not busy
            TXT_ProgressBar1.Visible = busy
        End Sub

        ''' <summary>
        ''' Writes the text into the sheet from A1, one line a row, split at the separator (a line
        ''' stays whole when the separator is empty). A file name names the sheet after the file.
        ''' </summary>
        Private Sub TextToSheet(ws As Excel.Worksheet, text As String, separator As String, fileName As String)
            Dim lines() As String = Split(Replace(text, vbCrLf, vbLf), vbLf)
            Dim n As Integer = lines.Length
            If n > 0 AndAlso lines(n - 1) = "" Then n -= 1
            For r As Integer = 0 To n - 1
                Dim fields() As String = If(separator = "", New String() {lines(r)}, Split(lines(r), separator))
                For c As Integer = 0 To fields.Length - 1
                    ws.Cells(r + 1, c + 1).Value = fields(c)
                Next
            Next
            If fileName <> "" Then
                Try
                    ws.Name = IO.Path.GetFileNameWithoutExtension(fileName)
                Catch ex As Exception
                End Try
            End If
        End Sub
    End Class
End Namespace
