Namespace EXCEL必备工具箱
Partial Public Class ToolboxForm14

    Private Shared Sub ReleaseHandle(ByVal form As Form)
        ExcelExport.AddinGlobals.ShowHelp(form)
    End Sub

    Friend Shared Function GetFirstButton(ByVal form As Object) As Object
        Return DirectCast(form, ToolboxForm14).Button1
    End Function

End Class
End Namespace
