Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    ' The accessors the code uses for its controls, the range the range mode reads, and
    ' the helpers it calls.
    Partial Public Class SheetManagerForm

        ' The range whose cells give the sort order (option4, address in QYDZ).
        Private SourceRange As Excel.Range

        Private Shared Function GetModeOption(f As SheetManagerForm) As RadioButton
            Return f.Option1
        End Function
        Private Shared Function GetDefaultControl(f As SheetManagerForm) As TextBox
            Return f.Text1
        End Function
        Private Shared Function GetSortModeOptionA(f As SheetManagerForm) As RadioButton
            Return f.Option1
        End Function
        Private Shared Function GetSortModeOptionB(f As SheetManagerForm) As RadioButton
            Return f.Option2
        End Function
        Private Shared Function GetListOption(f As SheetManagerForm) As RadioButton
            Return f.Option3
        End Function
        Private Shared Function GetListTextBox(f As SheetManagerForm) As ComboBox
            Return f.XL
        End Function
        Private Shared Function GetSheetList(f As SheetManagerForm) As ListBox
            Return f.List1
        End Function
        Private Shared Function GetListItems(list As ListBox) As ListBox.ObjectCollection
            Return list.Items
        End Function

        ' On show: the workbook's sheets fill the list, and the selected ones are marked.
        Private Sub END333333(f As SheetManagerForm)
            f.LoadSheetsIntoList()
            f.ApplySheetVisibility()
        End Sub

        ' After the sheets changed, a docked navigation is redrawn; False leaves it as it is.
        Private Shared Sub shuaxin(refresh As Boolean)
            If refresh Then RefreshNavigation(GetAddInInstance())
        End Sub

        Private Shared Function GetAddInInstance() As Object
            Return ExcelAddInHost.AddInHost.ThisAddIn
        End Function

        ' The add-in's navigation refresh, reached late-bound as the VB side reaches the add-in.
        Private Shared Sub RefreshNavigation(addIn As Object)
            addIn.刷新导航()
        End Sub

        ' Moves the named sheet to position j.
        Private Shared Sub PXaction(wb As Excel.Workbook, sheetName As String, j As Integer)
            wb.Sheets(sheetName).Move(Before:=wb.Sheets(j))
        End Sub

        Private Shared Function GetSheetCount(sheets As Excel.Sheets) As Integer
            Return sheets.Count
        End Function
        Private Shared Function GetWorkbookCount(wbs As Excel.Workbooks) As Integer
            Return wbs.Count
        End Function
        Private Shared Function GetProtectStructure(wb As Excel.Workbook) As Boolean
            Return wb.ProtectStructure
        End Function
        Private Shared Function ToStringArray(list As List(Of String)) As String()
            Return list.ToArray()
        End Function
    End Class
End Namespace
