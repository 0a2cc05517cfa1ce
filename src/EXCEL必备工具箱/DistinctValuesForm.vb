' Builds every combination of the distinct non-empty values found in each column of one selected
' block, joining them with an optional separator, and writes the combinations down a single column
' at a cell the user picks. Button1_Click does all the work: it checks the selection, reads the
' block into an array, and folds the columns left to right into a growing list of joined strings.
' It then asks for a target cell and writes the whole list in one assignment. isLoading keeps the
' checkbox handler idle until Load has set the form font.
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Public Class DistinctValuesForm
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Starts True and is cleared only at the end of Load, so checkbox changes made while the form
    ''' is being built are ignored.
    ''' </summary>
    Private isLoading As Boolean = True

    Private Sub DistinctValuesForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Font = ExcelExport.AddinGlobals.GetFormFont(Me)
        isLoading = False
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If isLoading Then Exit Sub
        ComboBox1.Enabled = CheckBox1.Checked
    End Sub

    '退出
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ExcelExport.AddinGlobals.ShowHelp(Me)
    End Sub

    '对所选区域每列的不重复值进行组合，并在一列输出
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim rng As Excel.Range
        Dim ws As Excel.Worksheet
        Dim rowCount As Integer
        Dim colCount As Integer
        Dim values As List(Of String)
        Dim previous As List(Of String)
        Dim results As List(Of String)
        Dim cellText As String
        Dim separator As String
        Dim overflow As Boolean
        Dim target As Object
        Dim targetCell As Excel.Range
        Dim data As Object(,)
        Dim col As Integer
        Dim row As Integer

        Try
            If ExcelExport.AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                Exit Sub
            End If

            If TypeName(ExcelExport.AddinGlobals.ExcelApp.Selection) <> "Range" Then
                MsgBox("请选择需要复制的列。", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
            rng = ExcelExport.AddinGlobals.ExcelApp.Selection
            If rng.Areas.Count > 1 Then
                MsgBox("请选择一个连续的列范围。", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
            rng = rng.Areas(1)
            ws = ExcelExport.AddinGlobals.ExcelApp.ActiveSheet
            ' A single selected cell is also the active cell, so equal addresses mean only one
            ' cell was chosen.
            If rng.Address = ExcelExport.AddinGlobals.ExcelApp.ActiveCell.Address Then
                MsgBox("请选择多个单元格。", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
            ' Trimming to the used range keeps whole-column selections from reading empty rows;
            ' Nothing means the selection lies wholly outside the data.
            rng = ExcelExport.AddinGlobals.ExcelApp.Intersect(ws.UsedRange, rng)
            If rng Is Nothing Then
                MsgBox("所选区域没有数据。", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If

            rowCount = rng.Rows.Count
            colCount = rng.Columns.Count
            If rowCount = 1 Then
                MsgBox("所选区域只有一行，请重新选择。", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
            If colCount = 1 Then
                MsgBox("所选区域只有一列，请至少选择两列。", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If

            data = rng.Value
            values = New List(Of String)
            previous = New List(Of String)
            results = New List(Of String)
            cellText = ""
            ' With the box unchecked the separator is empty, so the values are joined with nothing
            ' between them.
            separator = CStr(IIf(CheckBox1.Checked, ComboBox1.Text, ""))
            overflow = False

            For col = 1 To colCount
                If overflow Then Exit For
                '取出该列的不重复值
                values.Clear()
                For row = 1 To rowCount
                    If overflow Then Exit For
                    ' Empty cells are skipped, and a linear Contains drops duplicates while
                    ' keeping the order in which values first appear.
                    cellText = CStr(Validation.ExcelHelper.ReadCellValue(data(row, col), False, False))
                    If cellText <> "" Then
                        If Not values.Contains(cellText) Then
                            values.Add(cellText)
                        End If
                    End If
                Next

                ' Example: column A holds x,y and column B holds 1,2,1, with separator "-". After
                ' column 1, results is x,y; column 2 yields 1,2, so results becomes x-1, x-2, y-1,
                ' y-2. The final count is the product of the distinct counts.
                If col = 1 Then
                    If values.Count > 0 Then
                        results.AddRange(values)
                    End If
                Else
                    If overflow Then Exit For
                    previous.Clear()
                    If results.Count > 0 Then
                        previous.AddRange(results)
                    End If
                    ' If a later column has no values, nothing is added here, so results stays
                    ' empty for every following column and the no-data message appears.
                    results.Clear()
                    '与前面各列的结果逐一组合
                    For Each first As String In previous
                        If overflow Then Exit For
                        For Each second As String In values
                            results.Add(first & separator & second)
                            ' Reaching this many entries sets overflow, which unwinds every loop;
                            ' the truncated list is still written out.
                            If results.Count >= 1048576 Then
                                MsgBox("组合结果超过1048576行，已停止组合。", MsgBoxStyle.Information, "提示")
                                overflow = True
                                Exit For
                            End If
                        Next
                    Next
                End If
            Next

            If results.Count = 0 Then
                MsgBox("没有可组合的数据。", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If

            ' The form is hidden so the user can click the sheet; InputBox type 8 returns a Range,
            ' and a cancel returns something else, which reopens the form and stops.
            Me.Hide()
            target = ExcelExport.AddinGlobals.ExcelApp.InputBox("该工具支持复制所需数量的列，输入需要复制出来的列数，并选择需要复制的数据单元格范围，请注意，仅支持选中包含纯文本数据的单元格，不支持选中段落有要求的数据（如代码）。", "提示", , , , , , 8)
            If TypeName(target) <> "Range" Then
                Me.Show()
                Exit Sub
            End If
            Me.Show()

            targetCell = target
            ' Only the top-left cell of the picked range is used as the start of the output.
            targetCell = targetCell.Cells(1)
            ws = targetCell.Parent
            ' When the list has more entries than the sheet has rows, the output goes to the first
            ' cell of a new workbook's active sheet.
            If results.Count > ws.Rows.Count Then
                MsgBox("结果行数超过工作表最大行数，将在新工作簿中输出。", MsgBoxStyle.Information, "提示")
                ExcelExport.AddinGlobals.ExcelApp.Workbooks.Add()
                ws = ExcelExport.AddinGlobals.ExcelApp.ActiveSheet
                targetCell = ws.Cells(1)
            End If
            ' If too few rows remain below the target, writing restarts at row 1 of the same
            ' column.
            If ws.Rows.Count - targetCell.Row + 1 < results.Count Then
                MsgBox("目标单元格下方行数不足，将从第一行开始输出。", MsgBoxStyle.Information, "提示")
                targetCell = ws.Cells(1, targetCell.Column)
            End If

            SheetExport.ExcelSheetExporter.PrepareRange(targetCell, 0)
            ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = False
            ' The list becomes an object array shaped for a Resize(Count, 1) block, so one Value
            ' assignment writes every row.
            Dim output As Object() = results.ToArray()
            targetCell.Resize(results.Count, 1).Value = Validation.ExcelHelper.ToTwoDimensionalArray(output)
            ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
            SheetExport.ExcelSheetExporter.RecordUsage("合并行")

            If ExcelExport.AddinGlobals.IsInitialized Then
                Me.Show()
            Else
                Me.Close()
            End If
        Catch ex As Exception
            ' On failure the ScreenUpdating reset above is skipped, so restoring Excel's state
            ' rests on RestoreExcelState.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "错误")
            ExcelExport.AddinGlobals.RestoreExcelState()
        End Try
    End Sub
End Class
End Namespace
