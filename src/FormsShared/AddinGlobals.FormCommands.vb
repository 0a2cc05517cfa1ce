Namespace ExcelExport
    ' Form commands that tool forms call on the add-in globals under names the globals lack; each
    ' forwards to the member it stands for.
    Partial Module AddinGlobals
        ''' <summary>
        ''' The form's Cancel/close button: closes the form and clears its memory.
        ''' </summary>
        Public Sub RunFormCommand(ByVal F As Form)
            CloseForm(F)
        End Sub
    End Module
End Namespace
