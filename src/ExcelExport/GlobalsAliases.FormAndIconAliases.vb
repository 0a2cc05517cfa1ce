' Members of the alias classes under the names further forms call them by; each forwards to the
' add-in globals' member it stands for.
Namespace ExcelExport
    Partial Public NotInheritable Class ErrorReporter
        ' The form's font (FormPropertySetter.Font sets Font): ExcelToolboxForm16's Load.
        Public Shared Function ResolveFormValue(ByVal F As Form) As Font
            Return AddinGlobals.GetFormFont(F)
        End Function

        ' The form's help window: PictureSelectionForm.
        Public Shared Sub ShowForm(ByVal F As Form)
            AddinGlobals.ShowHelp(F)
        End Sub
    End Class

    Partial Public NotInheritable Class WorkbookUtilities
        ' The add-in's icon: Veldalia_Style_Form's Load.
        Public Shared Function GetIcon(ByVal F As Form) As Icon
            Return AddinGlobals.GetFormIcon(F)
        End Function
    End Class
End Namespace
