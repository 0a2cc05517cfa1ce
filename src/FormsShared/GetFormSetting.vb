Namespace ExcelExport
    ' GetFormSetting(F): the form's font (GetFormFont), under the name forms call it by through the
    ' add-in globals and the ErrorReporter alias (ExcelReportForm2, ToolboxForm15).
    Partial Module AddinGlobals
        Public Function GetFormSetting(ByVal F As Form) As Font
            Return GetFormFont(F)
        End Function
    End Module

    Partial Class ErrorReporter
        Public Shared Function GetFormSetting(ByVal F As Form) As Font
            Return AddinGlobals.GetFormFont(F)
        End Function
    End Class
End Namespace
