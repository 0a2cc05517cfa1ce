' Partial form class that hands itself to a shared initializer on a button click and defines
' SheetInfo, a record of one sheet's row and column range, split mode, gridlines and number.
Namespace EXCEL必备工具箱
Partial Class SheetExportForm
    Inherits System.Windows.Forms.Form

    Private Shared _defaultInstance As SheetExportForm

    Private Sub OnButtonClick(sender As Object, e As System.EventArgs)
        Global.ExcelExport.AddinGlobals.InitializeForm(Me)
    End Sub

    ''' <summary>
    ''' Being a structure, assignment copies the fields, but copies share one keys dictionary, which
    ''' stays Nothing until assigned.
    ''' </summary>
    Public Structure SheetInfo
        Public StartRow As Integer
        Public EndRow As Integer
        Public StartColumn As Integer
        Public EndColumn As Integer
        Public SplitMode As String
        Public DisplayGridlines As Boolean
        Public SheetNo As Integer
        Public keys As Dictionary(Of String, String)
    End Structure
End Class
End Namespace
