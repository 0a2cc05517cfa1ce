' Form commands called as AppContext.ErrorReporter.X(Me) that the add-in globals hold under
' other names.
Namespace ExcelExport
    Partial Public NotInheritable Class ErrorReporter
        ''' <summary>
        ''' The form's icon, as a form's Load sets it.
        ''' </summary>
        Public Shared Function Resolve(ByVal F As Form) As Object
            Return AddinGlobals.GetFormIcon(F)
        End Function

        ''' <summary>
        ''' The form's help button: opens the help window for the form.
        ''' </summary>
        Public Shared Sub Process(ByVal F As Form)
            AddinGlobals.ShowHelp(F)
        End Sub
    End Class
End Namespace
