Namespace ExcelExport
    ' Form helper that ItemPickerForm's "启用" button calls; missing from the add-in globals.
    Partial Module AddinGlobals
        ''' <summary>Accepts the picker's items as they stand and closes it.</summary>
        Public Sub ApplyItems(ByVal F As Form)
            F.Close()
        End Sub
    End Module
End Namespace
