' Stand-in for Excel's main window: shows the active sheet, its tabs and the add-in's ribbons.
Namespace Microsoft.Office.Interop.Excel
    Friend NotInheritable Class HostWindow
        Friend Shared Sub ShowFor(app As Object)
        End Sub
    End Class
End Namespace
