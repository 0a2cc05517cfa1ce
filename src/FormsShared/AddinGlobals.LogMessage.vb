Namespace ExcelExport
    ' LogMessage(caption), as TaxCalculatorForm, BatchCellToolsForm, CustomSortForm and QrBarcodeForm call it
    ' after a job: names the job's undo step (the hook module's copy records it so); forwards to the
    ' undo API's CommitBackup.
    Partial Module AddinGlobals
        Public Sub LogMessage(ByVal caption As String)
            SheetExport.ExcelSheetExporter.CommitBackup(caption)
        End Sub
    End Module
End Namespace
