Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    ' The controls that the layout creates and no piece declares; the accessors and
    ' helpers the other pieces call under names no piece holds, each standing for the plain member.
    Partial Public Class TemplateCopyPerRowForm

        Private components As System.ComponentModel.IContainer
        Friend WithEvents ToolTip1 As ToolTip
        Friend WithEvents NumericUpDown2 As NumericUpDown
        Friend WithEvents NumericUpDown1 As NumericUpDown
        Friend WithEvents LinkLabel1 As LinkLabel
        Friend WithEvents TextWB As TextBox
        Friend WithEvents RadioButton2 As RadioButton
        Friend WithEvents RadioButton1 As RadioButton

        Private Function GetRadioButton2(ByVal F As TemplateCopyPerRowForm) As RadioButton
            Return F.RadioButton2
        End Function

        Private Function GetNumericUpDown2(ByVal F As TemplateCopyPerRowForm) As NumericUpDown
            Return F.NumericUpDown2
        End Function

        Private Function GetOption4(ByVal F As TemplateCopyPerRowForm) As RadioButton
            Return F.Option4
        End Function

        ' The progress window's status line.
        Private Function GetProgressValue(ByVal F As 进度) As Label
            Return F.JD2
        End Function

        ' Keeps the chosen template path under its setting key, as the file link does.
        Private Sub SetStatusText(ByVal key As String, ByVal value As String)
            ExcelExport.AddinGlobals.SaveSetting(key, value)
        End Sub

        ' Fills the copy for one list row: each template cell whose text is a heading of the list
        ' (row 1) takes that heading's value in the row.
        Private Sub GetDate(ByVal targetSheet As Excel.Worksheet, ByVal listSheet As Excel.Worksheet, ByVal row As Integer)
            Dim lastColumn As Integer = Validation.ExcelHelper.GetLastColumn(listSheet)
            Dim headings As New Dictionary(Of String, Integer)
            For col As Integer = 1 To lastColumn
                Dim heading As String = CStr(listSheet.Cells(1, col).Value)
                If heading <> "" AndAlso Not headings.ContainsKey(heading) Then headings.Add(heading, col)
            Next
            For Each cell As Excel.Range In targetSheet.UsedRange
                Dim text As String = CStr(cell.Value)
                If text <> "" AndAlso headings.ContainsKey(text) Then
                    cell.Value = listSheet.Cells(row, headings(text)).Value
                End If
            Next
        End Sub

        ' Deletes the new book's own default sheets (renamed when it was made), leaving the copies.
        Private Sub 删空表(ByVal book As Excel.Workbook, ByVal sheetCount As Integer)
            Dim alerts As Boolean = book.Application.DisplayAlerts
            book.Application.DisplayAlerts = False
            For i As Integer = sheetCount To 1 Step -1
                If book.Sheets.Count > 1 Then
                    Try
                        CType(book.Sheets(ResourceStrings.StringTable.GetString(514448) & i.ToString()), Excel.Worksheet).Delete()
                    Catch ex As Exception
                    End Try
                End If
            Next
            book.Application.DisplayAlerts = alerts
        End Sub

    End Class
End Namespace
