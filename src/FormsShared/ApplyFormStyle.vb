Namespace ExcelExport
    ' Form helper spelling missing from the add-in globals (SheetExportForm): ApplyStyle.
    Partial Module AddinGlobals
        Public Sub ApplyFormStyle(ByVal F As Form)
            ApplyStyle(F)
        End Sub
    End Module
End Namespace
