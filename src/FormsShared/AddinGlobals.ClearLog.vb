Namespace ExcelExport
    ' Spellings CellTextForm calls: ClearLog() in its Catch blocks is the error handler
    ' (ReportError); ShowDialogFor(form), its second help button, is the form's help (ShowHelp).
    Partial Module AddinGlobals
        Public Sub ClearLog()
            ReportError()
        End Sub
        Public Sub ShowDialogFor(ByVal F As Form)
            ShowHelp(F)
        End Sub
    End Module
End Namespace
