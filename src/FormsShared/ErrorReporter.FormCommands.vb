' Form commands called through the ErrorReporter name (AppContext.ErrorReporter.X(Me)) that the
' add-in globals hold under other names.
Namespace ExcelExport
    Partial Public NotInheritable Class ErrorReporter
        ''' <summary>
        ''' The tool form's top help button: opens the help window for the form.
        ''' </summary>
        Public Shared Sub HandleFormCommand(ByVal F As Form)
            AddinGlobals.ShowHelp(F)
        End Sub
    End Class
End Namespace
