Namespace ExcelExport
    ' Form helpers of the add-in globals under the names some forms call them by; each forwards to the
    ' helper it stands for.
    Partial Module AddinGlobals
        ' The form's font (GetFormFont): ExcelReportForm2, ToolboxForm15.
        Public Function GetFormSetting(ByVal F As Form) As Font
            Return GetFormFont(F)
        End Function

        ' The form's icon (GetFormIcon): DSuse, ExcelToolboxForm11.
        Public Function GetFormValue(ByVal F As Form) As Icon
            Return GetFormIcon(F)
        End Function

        ' Excel's main window, when it is a form of this process (the stand-in host's); Nothing for a
        ' window of another process, so the form then has no owner: DSmodeForm, PicturePreviewForm.
        Public Function GetOwnerForm(ByVal F As Form) As Form
            Return TryCast(Control.FromHandle(New IntPtr(ExcelApp.Hwnd)), Form)
        End Function

        ' Makes Excel's window the form's owner: ColumnCounterForm.
        Public Sub AttachToExcelWindow(ByVal F As Form)
            F.Owner = GetOwnerForm(F)
        End Sub

        ' The error handler under the name ExcelToJSON's Catch blocks call.
        Public Sub HideWaitForm()
            ReportError()
        End Sub
    End Module

    Partial Class ErrorReporter
        Public Shared Function GetFormSetting(ByVal F As Form) As Font
            Return AddinGlobals.GetFormFont(F)
        End Function
    End Class
End Namespace
