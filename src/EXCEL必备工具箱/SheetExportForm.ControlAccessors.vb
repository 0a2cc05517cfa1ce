Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    ' The names its code uses for its own controls, members and the
    ' add-in's helpers, each standing for the plain member.
    Partial Class SheetExportForm
        ' The keys to split by, and whether the key dialog (KeyListForm) was left without choosing.
        Friend KeyList As New List(Of String)
        Friend IsQuitZDkey As Boolean

        Private ReadOnly Property GJZ_HL As CheckBox
            Get
                Return GjzHl
            End Get
        End Property

        Private Function GetGJZ_GJZL(f As SheetExportForm) As ComboBox
            Return f.GjzGjzl
        End Function
        Private Function GetTextML(f As SheetExportForm) As TextBox
            Return f.TextML
        End Function
        Private Function GetDB_textInput(f As SheetExportForm) As TextBox
            Return f.DB_textInput
        End Function
        Private Function GetComboItems(c As ComboBox) As ComboBox.ObjectCollection
            Return c.Items
        End Function
        Private Function GetWorkbookCount(books As Object) As Integer
            Return books.Count
        End Function

        ' The licence gate's loader of the registered name.
        Private Sub RunHelperAction()
            ExcelExport.AddinGlobals.RefreshLastSheetName()
        End Sub

        ' The form's settings.
        Private Sub ApplyStringPair(key As String, value As String)
            ExcelExport.AddinGlobals.SaveSetting(key, value)
        End Sub

        ' Called from the Catch blocks: reports the error.
        Private Sub RunCleanup()
            ExcelExport.AddinGlobals.ReportError()
        End Sub

        ' The target sheet is made by CreateSheet; the new book's spare sheets are removed by DeleGetsheet.
        Private Sub EnsureTargetSheet(ByRef book As Excel.Workbook, ByRef sheet As Excel.Worksheet, ByVal item As String)
            CreateSheet(book, sheet, item)
        End Sub
        Private Sub FinalizeWorkbook(ByRef book As Excel.Workbook)
            DeleGetsheet(book)
        End Sub

        Private Sub DeleteWorksheet(sheet As Object)
            sheet.Delete()
        End Sub
        Private Sub SetLeftMargin(setup As Object, v As Double)
            setup.LeftMargin = v
        End Sub
        Private Sub SetTopMargin(setup As Object, v As Double)
            setup.TopMargin = v
        End Sub
        Private Function GetRightMargin(setup As Object) As Double
            Return setup.RightMargin
        End Function
        Private Function GetBottomMargin(setup As Object) As Double
            Return setup.BottomMargin
        End Function
    End Class
End Namespace
