' Members of the add-in globals that callers name and no copy holds, under the names they use.
Namespace ExcelExport
Partial Module AddinGlobals
    ''' <summary>
    ''' The error handler (ReportError) under another name.
    ''' </summary>
    Public Sub Loadcaptureed()
        ReportError()
    End Sub

    ''' <summary>
    ''' The form's help window (ShowHelp) under another name.
    ''' </summary>
    Public Sub HH(ByVal F As Form)
        ShowHelp(F)
    End Sub
End Module
End Namespace
