Imports Microsoft.Office.Core
Imports Excel = Microsoft.Office.Interop.Excel

Namespace ExcelExport
Partial Module AddinGlobals
    ''' <summary>
    ''' The sheet and workbook reads 导出表格 (AddinGlobals.ExportTables.vb) makes.
    ''' </summary>
    Private Function IsContentProtected(ByVal sheet As Excel.Worksheet) As Boolean
        Return sheet.ProtectContents
    End Function

    Private Sub ShowAllRows(ByVal sheet As Excel.Worksheet)
        sheet.UsedRange.EntireRow.Hidden = False
    End Sub

    Private Sub ActivateSheet(ByVal sheet As Excel.Worksheet)
        sheet.Activate()
    End Sub

    Private Function GetFileFormat(ByVal wb As Excel.Workbook) As Excel.XlFileFormat
        Return wb.FileFormat
    End Function

    ''' <summary>
    ''' The menu's undo button (ThisAddIn sets MenuCTCX): undoes the last tool run.
    ''' </summary>
    Private Sub MenuCTCX_Click(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean) Handles MenuCTCX.Click
        Call New EXCEL必备工具箱.撤销操作类().撤销()
    End Sub
End Module
End Namespace

Namespace ObjectTester
''' <summary>
''' Keeps a sheet's hidden rows while a tool shows them all, and hides them again afterwards.
''' </summary>
Public Module RowStateHelper
    Public Class CellRecord
        Public Hidden As Boolean
    End Class

    ''' <summary>
    ''' The hidden rows of the sheet's used range, by row number.
    ''' </summary>
    Public Function SaveState(ByVal sheet As Excel.Worksheet) As Dictionary(Of Integer, CellRecord)
        Dim rows As New Dictionary(Of Integer, CellRecord)
        For Each row As Excel.Range In sheet.UsedRange.Rows
            If CBool(row.EntireRow.Hidden) Then
                rows(row.Row) = New CellRecord With {.Hidden = True}
            End If
        Next
        Return rows
    End Function

    Public Sub RestoreState(ByVal sheet As Excel.Worksheet, ByVal rows As Dictionary(Of Integer, CellRecord))
        For Each r As KeyValuePair(Of Integer, CellRecord) In rows
            CType(sheet.Rows(r.Key), Excel.Range).Hidden = r.Value.Hidden
        Next
    End Sub
End Module
End Namespace
