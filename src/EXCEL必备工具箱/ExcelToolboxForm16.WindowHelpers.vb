Namespace EXCEL必备工具箱
Partial Public Class ExcelToolboxForm16

    Private Sub RefreshWindow(ByVal f As Form)
        ExcelExport.AddinGlobals.InitializeForm(f)
    End Sub

    ''' <summary>
    ''' The report's Catch handler: the add-in's error handler.
    ''' </summary>
    Private Sub InitializeTool()
        ExcelExport.AddinGlobals.ReportError()
    End Sub
End Class
End Namespace
