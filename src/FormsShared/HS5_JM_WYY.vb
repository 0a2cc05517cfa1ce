Namespace ExcelExport
    ' Form helper spelling missing from the add-in globals: the form's title, as GetFormTitle gives it.
    Partial Module AddinGlobals
        Public Function HS5_JM_WYY(ByVal F As Form) As String
            Return GetFormTitle(F)
        End Function
    End Module
End Namespace
