Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    ' The layout's container, the accessors and other names the code uses for its own
    ' controls, and the three locate routines of tabs 2-4 that no piece holds (written from the
    ' tabs' controls: range combo, colour kind, pattern, jump address).
    Partial Public Class CellLocatorForm

        Private _components As System.ComponentModel.IContainer

        ' Tab 5's keyword box and last header row (designer names DTJ_cxTXT, DTJ_N2).
        Private ReadOnly Property DtjNoteTextBox As TextBox
            Get
                Return OffsetTextBox
            End Get
        End Property
        Private ReadOnly Property DtjNumericTwo As NumericUpDown
            Get
                Return LimitUpDown
            End Get
        End Property

        ' Tab 1: the range combo, and the group's whole-line / split-merged options and unit box.
        Private Shared Function GetRegionCombo(f As CellLocatorForm) As ComboBox
            Return f.QyCombo
        End Function
        Private Shared Function GetStatisticsRangeOne(f As CellLocatorForm) As RadioButton
            Return f.FirstModeRadio
        End Function
        Private Shared Function GetStatisticsRangeTwo(f As CellLocatorForm) As RadioButton
            Return f.SecondModeRadio
        End Function
        Private Shared Function GetStatisticsUnit(f As CellLocatorForm) As CheckBox
            Return f.UnitCheck
        End Function

        Private Shared Function GetWorkbookCount(wbs As Excel.Workbooks) As Integer
            Return wbs.Count
        End Function
        Private Shared Function GetRangeRow(r As Excel.Range) As Integer
            Return r.Row
        End Function
        ' Error values are skipped like empty cells.
        Private Shared Function IsWorkbookValid(v As Object) As Boolean
            Return Validation.ExcelHelper.IsErrorValue(v)
        End Function
        ' The tab choice is stored as the other tabs store it (SaveSetting).
        Private Shared Sub SetCellText(key As String, value As String)
            ExcelExport.AddinGlobals.SaveSetting(key, value)
        End Sub

        ' The range a range combo names, as 按条件定位 reads QyCombo: used range, its visible cells,
        ' or the selection; Nothing when the selection is not a range.
        Private Function GetLocateRange(sht As Excel.Worksheet, choice As String) As Excel.Range
            Dim app As Excel.Application = ExcelExport.AddinGlobals.ExcelApp
            If choice = ResourceStrings.StringTable.GetString(537202) Then
                Return app.Intersect(sht.UsedRange, app.Cells.SpecialCells(Excel.XlCellType.xlCellTypeVisible))
            End If
            If choice = ResourceStrings.StringTable.GetString(537214) Then
                If TypeOf app.Selection Is Excel.Range Then Return CType(app.Selection, Excel.Range)
                MsgBox(ResourceStrings.StringTable.GetString(448168), MsgBoxStyle.Information, "提示")
                Return Nothing
            End If
            Return sht.UsedRange
        End Function

        ' Selects the cells whose test is true; reports when none is.
        Private Sub SelectMatches(rng As Excel.Range, test As Func(Of Excel.Range, Boolean))
            Dim app As Excel.Application = ExcelExport.AddinGlobals.ExcelApp
            Dim hits As Excel.Range = Nothing
            For Each cell As Excel.Range In rng
                If test(cell) Then hits = If(hits Is Nothing, cell, app.Union(hits, cell))
            Next
            If hits Is Nothing Then
                MsgBox(ResourceStrings.StringTable.GetString(539016), MsgBoxStyle.Information, "提示")
            Else
                hits.Select()
            End If
        End Sub

        ' Tab 2: cells whose fill (YSbjs) or font colour (YSqjs) is that of the active cell.
        Private Sub 按颜色定位()
            Try
                If GetWorkbookCount(ExcelExport.AddinGlobals.ExcelApp.Workbooks) = 0 Then Exit Sub
                Dim sht As Excel.Worksheet = ExcelExport.AddinGlobals.ExcelApp.ActiveSheet
                Dim rng As Excel.Range = GetLocateRange(sht, YScom.Text)
                If rng Is Nothing Then Exit Sub
                Dim byFill As Boolean = YsBjsRadio.Checked
                Dim active As Excel.Range = ExcelExport.AddinGlobals.ExcelApp.ActiveCell
                Dim colour As Object = If(byFill, active.Interior.Color, active.Font.Color)
                SelectMatches(rng, Function(c) Object.Equals(If(byFill, c.Interior.Color, c.Font.Color), colour))
            Catch ex As Exception
                ExcelExport.AddinGlobals.ReportError()
            End Try
        End Sub

        ' Tab 3: cells whose text matches the regular expression in TextBox1.
        Private Sub 按正则表达式定位()
            Try
                If GetWorkbookCount(ExcelExport.AddinGlobals.ExcelApp.Workbooks) = 0 Then Exit Sub
                If TextBox1.Text = "" Then TextBox1.Focus() : Exit Sub
                Dim sht As Excel.Worksheet = ExcelExport.AddinGlobals.ExcelApp.ActiveSheet
                Dim rng As Excel.Range = GetLocateRange(sht, ComboBox2.Text)
                If rng Is Nothing Then Exit Sub
                Dim re As New System.Text.RegularExpressions.Regex(TextBox1.Text)
                SelectMatches(rng, Function(c) c.Value IsNot Nothing AndAlso re.IsMatch(CStr(c.Text)))
            Catch ex As Exception
                ExcelExport.AddinGlobals.ReportError()
            End Try
        End Sub

        ' Tab 4: goes to the address typed in TextBox2 on the active sheet.
        Private Sub 快速跳转()
            Try
                If GetWorkbookCount(ExcelExport.AddinGlobals.ExcelApp.Workbooks) = 0 Then Exit Sub
                Dim sht As Excel.Worksheet = ExcelExport.AddinGlobals.ExcelApp.ActiveSheet
                sht.Range(Trim(TextBox2.Text)).Select()
            Catch ex As Exception
                ExcelExport.AddinGlobals.ReportError()
            End Try
        End Sub
    End Class
End Namespace
