' Two link handlers live here: one opens a HyperlinkTarget window carrying LinkLabel2's tag, and
' the other builds a new workbook whose active sheet gets sample numbers, percentage text and
' fixed formatting. Any exception while building is passed to AddinGlobals.ReportError.
Imports Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Core
Imports ExcelExport

Namespace EXCEL必备工具箱
Partial Public Class MergeCellsForm
    Inherits System.Windows.Forms.Form

    Private Sub OnLinkLabel2LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Dim rCSMBTN As New HyperlinkTarget
        ' The label's Tag is handed over untouched as LinkArg before the window is shown.
        rCSMBTN.LinkArg = LinkLabel2.Tag
        rCSMBTN.Show()
    End Sub

    ''' <summary>
    ''' 进度条功能链接事件 打开表格
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub BuildSummaryWorkbook(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Try
            ' The added workbook becomes active, so ActiveSheet in the With block refers to its
            ' sheet.
            AddinGlobals.ExcelApp.Workbooks.Add()
            With CType(AddinGlobals.ExcelApp.ActiveSheet, Worksheet)
                AddinGlobals.ExcelApp.ScreenUpdating = False
                .Range("f1").Value = 1
                .Range("f2").Value = 2
                .Range("f3").Value = 3
                .Range("f4").Value = 4
                .Range("f5").Value = 5
                .Range("i1").Value = "10%"
                .Range("i2").Value = "900%"
                .Range("i3").Value = "78.9%"
                .Range("i4").Value = "750%"
                .Range("i5").Value = "-30%"
                ' Rows 7 to 19 pair A values 100 through 1300, stepping by 100, with percentage
                ' text in column F.
                .Range("a7").Value = 100
                .Range("f7").Value = "12%"
                .Range("a8").Value = 200
                .Range("f8").Value = "30%"
                .Range("a9").Value = 300
                .Range("f9").Value = "54%"
                .Range("a10").Value = 400
                .Range("f10").Value = "12%"
                .Range("a11").Value = 500
                .Range("f11").Value = "43%"
                .Range("a12").Value = 600
                .Range("f12").Value = "76%"
                .Range("a13").Value = 700
                .Range("f13").Value = "23%"
                .Range("a14").Value = 800
                .Range("f14").Value = "34%"
                .Range("a15").Value = 900
                .Range("f15").Value = "34%"
                .Range("a16").Value = 1000
                .Range("f16").Value = "23%"
                .Range("a17").Value = 1100
                .Range("f17").Value = "76%"
                .Range("a18").Value = 1200
                .Range("f18").Value = "62%"
                .Range("a19").Value = 1300
                .Range("f19").Value = "53%"
                ' Excel evaluates this formula itself when it is assigned.
                .Range("C21").Formula = "=char(112)"
                AddinGlobals.ExcelApp.ActiveWindow.DisplayGridlines = False
                ' These sizes apply to every row and column of the sheet, not just the filled
                ' cells.
                .Rows.RowHeight = 20
                .Columns.ColumnWidth = 12
                ' The bordered block covers header row 6 plus data rows 7 to 19.
                .Range("a6:f19").Borders.LineStyle = XlLineStyle.xlContinuous '边框
                ' Excel keeps only the upper-left value when merging, so the 1 written to F1 does
                ' not survive.
                .Range("a1:f1").Merge() '合并
                .Cells.VerticalAlignment = XlConstants.xlCenter '纵向居中
                ' A1 anchors the merged A1:F1 area, so centring it centres across all six columns.
                .Range("a1").HorizontalAlignment = XlConstants.xlCenter '横向居中
                ' ColorIndex picks an entry from the workbook palette rather than an RGB value.
                .Range("a6").Interior.ColorIndex = 19 '颜色
                .Range("f6").Interior.ColorIndex = 24 '颜色
                .Range("i1").Font.Bold = True
                AddinGlobals.ExcelApp.ScreenUpdating = True
            End With

        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub

End Class
End Namespace
