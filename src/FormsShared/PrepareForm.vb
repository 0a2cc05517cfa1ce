Namespace ExcelExport
    ' Form helper spelling missing from the add-in globals: the form's icon, as GetFormIcon gives it.
    Partial Module AddinGlobals
        Public Function PrepareForm(ByVal F As Form) As Icon
            Return GetFormIcon(F)
        End Function
    End Module
End Namespace
