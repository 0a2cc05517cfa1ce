Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    ' The controls the layout creates but no piece declares, the accessors the code uses
    ' for its controls, and the few helpers it calls.
    Partial Public Class AddTextToCellsForm

        Private components As System.ComponentModel.IContainer
        Friend WithEvents OnlyValue As CheckBox
        Friend WithEvents OnlyFormula As CheckBox
        Friend WithEvents ToolTip1 As ToolTip
        Friend WithEvents chk_PLnotClosing As CheckBox
        Friend WithEvents cBlankCell As CheckBox
        Friend WithEvents cKJ As CheckBox
        Friend WithEvents cQM As CheckBox
        Friend WithEvents cHM As CheckBox
        Friend WithEvents GStoText As CheckBox
        Friend WithEvents N1 As NumericUpDown
        Friend WithEvents N2 As NumericUpDown
        Friend WithEvents SameWorksheetCells As CheckBox
        ' The text box that TextExtractForm's detail link fills before showing this form.
        Friend WithEvents tbDuzhe As TextBox

        Friend ReadOnly Property NotClosing As CheckBox
            Get
                Return chk_PLnotClosing
            End Get
        End Property

        Private Shared Function GetKeyJoinCheck(f As AddTextToCellsForm) As CheckBox
            Return f.cKJ
        End Function
        Private Shared Function GetFW1(f As AddTextToCellsForm) As RadioButton
            Return f.FW1
        End Function

        ' With the visible-cells option on, only the range's visible cells are worked (Nothing when none is).
        Private Shared Function WrapRangeAsObject(r As Excel.Range) As Excel.Range
            Try
                Return r.SpecialCells(Excel.XlCellType.xlCellTypeVisible)
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        ' An error value, which ReadCellValue turns into its text.
        Private Shared Function IsRangeEmpty(v As Object) As Boolean
            Return Validation.ExcelHelper.IsErrorValue(v)
        End Function

        ' Ends the undo step that PrepareRange/PrepareWorkbook opened, under the given caption.
        Private Shared Sub ShowMessage(caption As String)
            SheetExport.ExcelSheetExporter.CommitBackup(caption)
        End Sub

        Private Shared Sub ReleaseHelperState()
            ExcelExport.AddinGlobals.ReportError()
        End Sub
    End Class
End Namespace
