' The about box under the name AboutForm's "about" button calls it by.
Namespace ExcelExport
Partial Module AddinGlobals
    Public Sub ShowAboutBox(ByVal F As Form)
        Dim aboutForm As New EXCEL必备工具箱.About
        aboutForm.Show()
    End Sub
End Module
End Namespace
