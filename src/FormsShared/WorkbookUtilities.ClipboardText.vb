' The registered name under the name the global-module copy of the add-in globals
' (WorkbookUtilities.vb, kept out) gives it: the ribbon's gate "If WorkbookUtilities.ClipboardText
' = "" Then show ZCTIP" is the LastSheetName licence gate, and reads it unchanged.
Namespace ExcelExport
    Partial Public NotInheritable Class WorkbookUtilities
        Public Shared ReadOnly Property ClipboardText As String
            Get
                Return AddinGlobals.LastSheetName
            End Get
        End Property
    End Class
End Namespace
