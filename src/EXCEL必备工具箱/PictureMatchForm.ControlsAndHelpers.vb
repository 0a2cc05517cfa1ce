Namespace EXCEL必备工具箱
Partial Public Class PictureMatchForm

    Friend WithEvents DT_Button1 As System.Windows.Forms.Button
    Friend WithEvents DT_Button2 As System.Windows.Forms.Button
    Friend WithEvents DT_Button3 As System.Windows.Forms.Button
    Friend WithEvents DT_Button4 As System.Windows.Forms.Button
    Friend WithEvents DT_GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DT_tMB As System.Windows.Forms.TextBox
    Friend WithEvents DT_bMB As System.Windows.Forms.Button
    Friend WithEvents DT_ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents DT_TS As System.Windows.Forms.Label
    Friend WithEvents DT_GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents DT_tSJY As System.Windows.Forms.TextBox
    Friend WithEvents DT_bSJY As System.Windows.Forms.Button
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents YC_GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents YC_tMB As System.Windows.Forms.TextBox
    Friend WithEvents YC_bMB As System.Windows.Forms.Button
    Friend WithEvents YC_Button1 As System.Windows.Forms.Button
    Friend WithEvents YC_GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents YC_tSJY As System.Windows.Forms.TextBox
    Friend WithEvents YC_bSJY As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label

    Private Shared Sub RunBootstrap()
        ExcelExport.AddinGlobals.ReportError()
    End Sub

    ''' <summary>
    ''' Writes the picture resource of that name to the temporary folder, as
    ''' ExcelHelper.ExtractResourceToFile does; False when it cannot.
    ''' </summary>
    Private Shared Function IsPathAllowed(ByVal name As Object) As Boolean
        Return Validation.ExcelHelper.ExtractResourceToFile(CStr(name))
    End Function

    Private Shared Function LoadItemByIndex(ByVal column As Integer) As String
        Return Validation.ExcelHelper.ColumnIndexToLetters(column)
    End Function

    Private Shared Function GetWorkbookCount(ByVal workbooks As Object) As Integer
        Return DirectCast(workbooks, Microsoft.Office.Interop.Excel.Workbooks).Count
    End Function

    Friend Shared Function GetTSjyControl(ByVal form As Object) As Object
        Return DirectCast(form, PictureMatchForm).YC_tSJY
    End Function

    Friend Shared Function GetDtTSJY(ByVal form As Object) As Object
        Return DirectCast(form, PictureMatchForm).DT_tSJY
    End Function

End Class
End Namespace
