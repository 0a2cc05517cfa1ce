Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Public Class MainForm

    Public WithEvents QSYM As System.Windows.Forms.NumericUpDown

    ''' <summary>
    ''' "" for the active workbook only (then FilePaths is filled with it), else the workbooks chosen
    ''' in FilePaths from index 1.
    ''' </summary>
    Public RangeMode As String
    Public FilePaths() As String

    ''' <summary>
    ''' The font of the active selection, used for the contents title.
    ''' </summary>
    Private Shared Function GetActiveSelection() As String
        Return CStr(ExcelExport.AddinGlobals.ExcelApp.Selection.Font.Name)
    End Function

    Private Shared Function IsWorkbookStructureProtected(ByVal book As Excel.Workbook) As Boolean
        Return book.ProtectStructure
    End Function

    Private Shared Sub SetWindowDisplay(ByVal window As Object, ByVal value As Boolean)
        DirectCast(window, Excel.Window).DisplayHeadings = value
    End Sub

    Private Shared Function GetSheetCount(ByVal sheets As Object) As Integer
        Return DirectCast(sheets, Excel.Sheets).Count
    End Function

    Private Shared Sub ShowStartupPanel()
        ExcelExport.AddinGlobals.ReportError()
    End Sub

    Friend Shared Function GetProgressValue(ByVal form As Object) As Object
        Return DirectCast(form, 进度).JD1
    End Function

    Friend Shared Function GetText1(ByVal form As Object) As Object
        Return DirectCast(form, MainForm).Text1
    End Function

    Friend Shared Function GetText2(ByVal form As Object) As Object
        Return DirectCast(form, MainForm).Text2
    End Function

    Friend Shared Function GetText3(ByVal form As Object) As Object
        Return DirectCast(form, MainForm).Text3
    End Function

    Friend Shared Function GetOption1(ByVal form As Object) As Object
        Return DirectCast(form, MainForm).Option1
    End Function

    Friend Shared Function GetCheck1(ByVal form As Object) As Object
        Return DirectCast(form, MainForm).Check1
    End Function

    Friend Shared Function GetCheck2(ByVal form As Object) As Object
        Return DirectCast(form, MainForm).Check2
    End Function

End Class
End Namespace
