Namespace ExcelExport
    ' The help window (ShowHelp) and the registered-name loader (RefreshLastSheetName) under the
    ' names further forms call them by. TaxCalculatorForm and ExtraToolsForm call ApplySettings(Me) and
    ' ShowMainForm(Me), ImageFileToolsForm ApplyOption(Me), from their tabs' help buttons (each tab
    ' pairs one with a close button);
    ' TaxCalculatorForm's licence gate calls ZCRoleChangeModule and BatchCellToolsForm's ResetSession
    ' where the other gates call RefreshLastSheetName.
    Partial Module AddinGlobals
        Public Sub ApplySettings(ByVal F As Form)
            ShowHelp(F)
        End Sub
        Public Sub ShowMainForm(ByVal F As Form)
            ShowHelp(F)
        End Sub
        ' ImageFileToolsForm's help buttons hand the form as Object.
        Public Sub ApplyOption(ByVal F As Object)
            ShowHelp(CType(F, Form))
        End Sub
        ' TableMergeForm's two help buttons (each tab pairs one with a close button).
        Public Sub ShowToolForm(ByVal F As Form)
            ShowHelp(F)
        End Sub
        Public Sub RestoreForm(ByVal F As Form)
            ShowHelp(F)
        End Sub
        ' The error handler, as TableMergeForm's summary Catch calls it.
        Public Sub ClearAppStatus()
            ReportError()
        End Sub
        Public Sub ZCRoleChangeModule()
            RefreshLastSheetName()
        End Sub
        Public Sub ResetSession()
            RefreshLastSheetName()
        End Sub
    End Module

    Partial Class ErrorReporter
        ' OptionsForm's help button, as its sibling sub-dialogs call ShowHelp.
        Public Shared Sub ProcessOptionsForm(ByVal F As Form)
            AddinGlobals.ShowHelp(F)
        End Sub
    End Class
End Namespace
