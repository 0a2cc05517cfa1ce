Namespace EXCEL必备工具箱
    ' The helpers the form's code calls and no piece holds.
    Partial Public Class ColumnCounterForm

        Private Shared Sub InitializeFormSettings(f As ColumnCounterForm)
            ExcelExport.AddinGlobals.InitializeForm(f)
        End Sub

        ' The action named by the clicked button (筛选, 排序, 删除). None of the
        ' actions' code survives, so the click does nothing.
        Private Sub CX(actionName As String)
        End Sub
    End Class
End Namespace
