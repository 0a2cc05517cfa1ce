Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    ' The controls the layout
    ' code reads under its own names, the designer creating them under others (the header band's two
    ' row boxes in Group2Box, the columns-per-block box in Group3Box, the page options in Frame1/Frame2);
    ' the cut/copy choice no designer piece creates; and the helpers called under other names.
    Partial Public Class ColumnLayoutForm
        Friend WithEvents YL_剪切 As New RadioButton With {.Name = "YL_剪切"}
        Friend WithEvents YL_复制 As New RadioButton With {.Name = "YL_复制"}

        Private ReadOnly Property YL_每栏行数 As NumericUpDown
            Get
                Return MaxHourBox
            End Get
        End Property
        Private ReadOnly Property YL_起始行 As NumericUpDown
            Get
                Return YL_StartH
            End Get
        End Property
        Private ReadOnly Property YL_分页含表头 As CheckBox
            Get
                Return YL_每页独立表头
            End Get
        End Property
        Private ReadOnly Property YL_打印预览 As CheckBox
            Get
                Return YL_DYYL
            End Get
        End Property
        Private ReadOnly Property ColumnsPerSheetBox As NumericUpDown
            Get
                Return DL_MLLS
            End Get
        End Property
        Private ReadOnly Property HeaderCheckBox As CheckBox
            Get
                Return EnableButtonCheck
            End Get
        End Property
        Private ReadOnly Property HeaderRowsPanel As GroupBox
            Get
                Return Group2Box
            End Get
        End Property
        Private ReadOnly Property DL_BT1 As NumericUpDown
            Get
                Return FirstButtonBox
            End Get
        End Property
        Private ReadOnly Property DL_BT2 As NumericUpDown
            Get
                Return SecondButtonBox
            End Get
        End Property

        Private Shared Function GetColumnCount(ByVal columns As Excel.Range) As Integer
            Return columns.Count
        End Function

        ' The window's gridlines, as SetDisplayGridlines sets them.
        Private Shared Function GetWindowOption(ByVal wnd As Excel.Window) As Boolean
            Return wnd.DisplayGridlines
        End Function

        Private Shared Sub PrepareSheet(ByVal ws As Excel.Worksheet)
            ExcelExport.AddinGlobals.ActivateSheet(ws)
        End Sub

        ' The help button beside each tab's close button.
        Private Shared Sub 如果独立表格选项(ByVal F As Form)
            ExcelExport.AddinGlobals.ShowHelp(F)
        End Sub
    End Class
End Namespace
