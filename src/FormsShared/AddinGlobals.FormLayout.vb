Namespace ExcelExport
    ' Spellings CustomSortForm calls: ApplyFormLayout(form) at Load is the form's set-up
    ' (InitializeForm: icon and layout); RestoreFromTray(form), the button beside its close button,
    ' is the form's help (ShowHelp).
    Partial Module AddinGlobals
        Public Sub ApplyFormLayout(ByVal F As Form)
            InitializeForm(F)
        End Sub
        Public Sub RestoreFromTray(ByVal F As Form)
            ShowHelp(F)
        End Sub
    End Module
End Namespace
