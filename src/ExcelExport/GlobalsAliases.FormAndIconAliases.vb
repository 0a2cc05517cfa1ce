' Members of the alias classes under the names further forms call them by; each forwards to the
' add-in globals' member it stands for.
Namespace ExcelExport
    Partial Public NotInheritable Class ErrorReporter

    End Class

    Partial Public NotInheritable Class WorkbookUtilities
        ' The add-in's icon: Veldalia_Style_Form's Load.
        Public Shared Function GetIcon(ByVal F As Form) As Icon
            Return AddinGlobals.GetFormIcon(F)
        End Function
    End Class
End Namespace
