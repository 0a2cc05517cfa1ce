' Keeps a list box of the active workbook's sheet names in step with Excel. LoadSheetsIntoList
' fills List1 from the application's Sheets, ApplySheetVisibility marks the entries that match
' sheets selected in the active window, and GetSelectedSheetNames reads the user's choice back as
' an array. MapSheetIndexes turns such names into sheet positions in a given workbook. Loading has
' to come first, since the other methods match sheets by the exact text held in List1.
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Public Class SheetManagerForm
    Inherits System.Windows.Forms.Form

    Public WithEvents List1 As ListBox
    Public WithEvents Label3 As Label
    Public WithEvents Button3 As Button
    Public WithEvents MoveUpButton As Button
    Public WithEvents ShowWorkbookButton As Button
    Public WithEvents bHide As Button
    Public WithEvents bUnHide As Button
    Public WithEvents SelectCurrentButton As Button

    Private Sub ApplySheetVisibility()
        Try
            Dim AppWin As Excel.Window
            Dim WSelectedSheets As List(Of String)
            Dim iSelectedSheets As Integer

            ' With no open window there is no selection to mirror, and an empty list has nothing
            ' to mark.
            If ExcelExport.AddinGlobals.ExcelApp.Windows.Count = 0 Then Exit Sub
            If List1.Items.Count = 0 Then Exit Sub
            WSelectedSheets = New List(Of String)
            AppWin = ExcelExport.AddinGlobals.ExcelApp.ActiveWindow

            ' SelectedSheets is a 1-based COM collection, so the loop runs from 1 to Count.
            For iSelectedSheets = 1 To AppWin.SelectedSheets.Count
                WSelectedSheets.Add(CStr(AppWin.SelectedSheets(iSelectedSheets).Name))
            Next
            AppWin = Nothing

            ' Every item is set explicitly either way, so entries left selected from before are
            ' cleared when their sheet is no longer grouped.
            For i = 0 To List1.Items.Count - 1
                If WSelectedSheets.Contains(CStr(List1.Items(i))) Then '通过contains判断元素是否在数组中
                    List1.SetSelected(i, True)
                Else
                    List1.SetSelected(i, False)
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Function GetSelectedSheetNames() As String()
        Dim arrSheetName() As String = Nothing
        Try
            Dim WSelectedSheets As New List(Of String)
            For iSelected = 0 To CType(List1, ListBox).SelectedIndices.Count - 1
                WSelectedSheets.Add(List1.Items(CType(List1, ListBox).SelectedIndices(iSelected)).ToString)
            Next

            ' An empty selection returns Nothing rather than an empty array, so callers must test
            ' for Nothing.
            If WSelectedSheets.Count > 0 Then   '必须判断是否没有选择则退出，否则转换数组时候会报错
                arrSheetName = CType(WSelectedSheets.ToArray, String())
            Else
                Return Nothing
            End If
        Catch ex As Exception
        End Try
        Return arrSheetName
    End Function

    ''' <summary>
    ''' Each name maps to its 1-based sheet position, and a repeated name overwrites its one entry.
    ''' A missing sheet stops the loop, and the partly filled dictionary is still returned.
    ''' </summary>
    Private Function MapSheetIndexes(ByRef WorkWkb As Excel.Workbook, ByRef SHEETS() As String) As Dictionary(Of String, Integer)
        MapSheetIndexes = New Dictionary(Of String, Integer)
        Try
            Dim WSHEETS As String
            For Each WSHEETS In SHEETS
                MapSheetIndexes.Item(Key:=WSHEETS) = WorkWkb.Sheets(WSHEETS).Index
            Next
        Catch ex As Exception
            ExcelExport.AddinGlobals.RestoreExcelState()
        End Try
    End Function

    Private Sub LoadSheetsIntoList()
        BooleanSetter.ApplyFormState(Me, False)
        Try
            List1.Items.Clear()
            ' Sheets counts chart sheets as well as worksheets, and its index starts at 1.
            For index = 1 To ExcelExport.AddinGlobals.ExcelApp.Sheets.Count
                List1.Items.Add(ExcelExport.AddinGlobals.ExcelApp.Sheets(index).Name)
            Next
        Catch ex As Exception
            ExcelExport.AddinGlobals.RestoreExcelState()
        End Try
    End Sub

End Class
End Namespace
