Namespace ExcelExport
    Partial Public NotInheritable Class ErrorReporter
        ''' <summary>
        ''' ProcessForm(form), DuplicateValuesForm's help handler: the form's help window (as Process).
        ''' </summary>
        Public Shared Sub ProcessForm(ByVal F As Form)
            AddinGlobals.ShowHelp(F)
        End Sub
    End Class
End Namespace
