Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Public Class DocumentPropertiesForm

    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents TS As Label
    Friend WithEvents tJ As TextBox
    Friend WithEvents tRQ As TextBox
    Friend WithEvents txtNameHeader As TextBox
    Friend WithEvents txtSubject As TextBox
    Friend WithEvents RangeBox As TextBox
    Friend WithEvents KeywordBox As TextBox
    Friend WithEvents nBT1 As NumericUpDown
    Friend WithEvents nBT2 As NumericUpDown
    Friend WithEvents numTitleRow As NumericUpDown
    Friend WithEvents chkHLYC As CheckBox

    ''' <summary>
    ''' The message-box title every tool uses (string 380).
    ''' </summary>
    Private ReadOnly msgtitle As String = ResourceStrings.StringTable.GetString(380)
    Private ReadOnly vbt As String = ResourceStrings.StringTable.GetString(380)

    Private Shared Sub CatchMsg(ByVal ex As Exception)
        ExcelExport.AddinGlobals.ReportError()
    End Sub

    ''' <summary>
    ''' Hides the form while the user picks a cell in Excel.
    ''' </summary>
    Private Shared Sub UserForm_Start(ByVal form As Form)
        form.Hide()
    End Sub

    Private Shared Sub FFm(ByVal form As Form)
        ExcelExport.AddinGlobals.ShowHelp(form)
    End Sub

    Private Shared Sub SaveCache(ByVal key As String, ByVal value As String)
        ExcelExport.AddinGlobals.SaveSetting(key, value)
    End Sub

    Private Shared Function IsValidRangeAddress(ByVal text As String) As Boolean
        Try
            Return CType(ExcelExport.AddinGlobals.ExcelApp.ActiveSheet, Excel.Worksheet).Range(text) IsNot Nothing
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Shared Function GetLastColumn(ByVal sheet As Excel.Worksheet) As Integer
        Return Validation.ExcelHelper.GetLastColumn(sheet)
    End Function

    Private Shared Sub SetSplitColumn(ByVal window As Object, ByVal column As Integer)
        DirectCast(window, Excel.Window).SplitColumn = column
    End Sub

End Class
End Namespace
