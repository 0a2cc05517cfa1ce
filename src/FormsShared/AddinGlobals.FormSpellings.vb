Namespace ExcelExport
    ' Form helpers of the add-in globals under the names some forms call them by; each forwards to the
    ' helper it stands for.
    Partial Module AddinGlobals
        ' The form's font (GetFormFont): SumCombinationForm, InfoDialog.
        Public Function GetFormSetting(ByVal F As Form) As Font
            Return GetFormFont(F)
        End Function

        ' The form's icon (GetFormIcon): DSuse, KeyColumnMergeForm.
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

        ' The number of areas, as the other copies of the globals count them.
        Friend Function GetAreaCount(ByVal a As Object) As Integer
            Return CType(a, Microsoft.Office.Interop.Excel.Areas).Count
        End Function

        Friend Sub ActivateWorkbook(ByVal wb As Object)
            CType(wb, Microsoft.Office.Interop.Excel.Workbook).Activate()
        End Sub

        Friend Sub ApplySort(ByVal sorter As Object)
            CType(sorter, Microsoft.Office.Interop.Excel.Sort).Apply()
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

        ' Report(form): the form's help window (ShowHelp), for MergeCellsForm's help events.
        Public Shared Sub Report(ByVal F As Form)
            AddinGlobals.ShowHelp(F)
        End Sub
    End Class
End Namespace
