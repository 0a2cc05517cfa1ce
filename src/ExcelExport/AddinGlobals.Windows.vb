Namespace ExcelExport
Partial Module AddinGlobals
    ''' <summary>
    ''' A hidden workbook window (a personal macro book, an add-in) gets no workbook tab.
    ''' </summary>
    Public Function IsHiddenWindow(ByVal wnd As Microsoft.Office.Interop.Excel.Window) As Boolean
        Return Not wnd.Visible
    End Function
End Module
End Namespace
