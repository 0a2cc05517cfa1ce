Namespace ExcelExport
    ' Form and Excel helpers of the add-in globals that some forms call.
    Partial Module AddinGlobals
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
    End Module
End Namespace
