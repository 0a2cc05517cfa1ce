Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Public Class BatchTemplateFillForm

    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents cPrint As System.Windows.Forms.ComboBox

    Private Sub ShowHelp(ByVal modal As Boolean)
        ExcelExport.AddinGlobals.ShowHelp(Me)
    End Sub

    ''' <summary>
    ''' Loads the registered name that the run waits for (see AddinGlobals.LastSheetName).
    ''' </summary>
    Private Shared Sub ReleaseWorkbookLock()
        ExcelExport.AddinGlobals.RefreshLastSheetName()
    End Sub

    ''' <summary>
    ''' Selects the address just added, so the list shows it.
    ''' </summary>
    Private Sub UpdateList()
        ListBox1.SelectedIndex = ListBox1.Items.Count - 1
    End Sub

    Private Shared Function GetListBoxItems(ByVal list As ListBox) As ListBox.ObjectCollection
        Return list.Items
    End Function

    Private Shared Sub ActivateWorksheet(ByVal sheet As Excel.Worksheet)
        sheet.Activate()
    End Sub

    ''' <summary>
    ''' True when the text is a cell or range address of the active sheet.
    ''' </summary>
    Private Shared Function IsRangeAddress(ByVal text As String) As Boolean
        Try
            Return CType(ExcelExport.AddinGlobals.ExcelApp.ActiveSheet, Excel.Worksheet).Range(text) IsNot Nothing
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Adds each cell's value of the range, as text, to the list.
    ''' </summary>
    Private Shared Sub 单元格区域的值转换成字符型List(ByVal rng As Excel.Range, ByRef values As List(Of String))
        For Each cell As Excel.Range In rng.Cells
            values.Add(CStr(cell.Value))
        Next
    End Sub

    Private Shared Function GetSheetName(ByVal key As String) As String
        Return ExcelExport.AddinGlobals.ReadSetting(key)
    End Function

    Private Shared Function IsWorksheetProtected(ByVal sheet As Excel.Worksheet) As Boolean
        Return sheet.ProtectContents
    End Function

    ''' <summary>
    ''' The cells of the range filled with the given colour index, or Nothing.
    ''' </summary>
    Private Shared Function FindLockedColorRange(ByVal colorIndex As Integer, ByVal rng As Excel.Range) As Excel.Range
        Dim found As Excel.Range = Nothing
        For Each cell As Excel.Range In rng.Cells
            If CInt(cell.Interior.ColorIndex) = colorIndex Then
                found = If(found Is Nothing, cell, ExcelExport.AddinGlobals.ExcelApp.Union(found, cell))
            End If
        Next
        Return found
    End Function

    Private Shared Function IsRangeEditable(ByVal rng As Excel.Range) As Boolean
        Return rng.AllowEdit
    End Function

    ''' <summary>
    ''' One filled copy out: without a file name it is printed on the chosen printer; else the sheet
    ''' is copied to a new workbook saved in the folder as sequence &amp; name. False when that fails.
    ''' </summary>
    Private Function ExportSheetCopy(ByVal sheet As Excel.Worksheet, ByVal fileName As String, ByVal folderPath As String, ByVal sequenceText As String) As Boolean
        Try
            If fileName = "" Then
                sheet.PrintOut(ActivePrinter:=cPrint.Text)
            Else
                sheet.Copy()
                Dim book As Excel.Workbook = ExcelExport.AddinGlobals.ExcelApp.ActiveWorkbook
                book.SaveAs(folderPath & sequenceText & Validation.ExcelHelper.ToSafeFileName(fileName, "") & ".xlsx")
                book.Close(False)
            End If
            Return True
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
            Return False
        End Try
    End Function

End Class
End Namespace
