Namespace ExcelExport
    ' Form helper missing from the add-in globals: the "关于" buttons open the About dialog, as the
    ' ribbon's ShowAboutDialog does.
    Partial Module AddinGlobals
        Public Sub ShowAboutBox(ByVal F As Form)
            Dim an As New EXCEL必备工具箱.About
            an.Show()
        End Sub
    End Module
End Namespace
