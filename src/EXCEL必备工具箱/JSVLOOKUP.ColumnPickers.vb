Namespace EXCEL必备工具箱
    ' The names the code gives the column pickers N1/N2, and the helpers it calls.
    Partial Public Class JSVLOOKUP

        Friend ReadOnly Property NumericUpDown1 As NumericUpDown
            Get
                Return N1
            End Get
        End Property
        Friend ReadOnly Property NumericUpDown2 As NumericUpDown
            Get
                Return N2
            End Get
        End Property

        Private Shared Sub ErrorMsg()
            ExcelExport.AddinGlobals.ReportError()
        End Sub

        Private Shared Sub RecordUsage(caption As String)
            SheetExport.ExcelSheetExporter.RecordUsage(caption)
        End Sub
    End Class
End Namespace
