Imports Excel = Microsoft.Office.Interop.Excel
Imports ExcelHost
Imports Validation

Namespace EXCEL必备工具箱
Partial Public Class CustomSortForm
    Inherits System.Windows.Forms.Form

    Dim _selectedRange As Excel.Range ''选择区域

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label

    Private Sub ExportSelectedColumns(sender As Object, e As EventArgs)
        ''选择区域标题排序

        Try
            Me.Hide()
            Dim r As Object
            Dim rng As Excel.Range
            Dim rngws As Excel.Worksheet
            Dim rngwb As Excel.Workbook
            ''<<<<第一步获取区域<<<<
            r = AddinGlobals.ExcelApp.InputBox("请选择带标题的数据区域,以便进行多列排序：" & vbCr & "注意：只支持1行1列区域,不包含合并单元格！", "可拖动修改，获取区域", Type:=8)
            Me.Show()
            ' InputBox with Type:=8 returns a Range, or False when the user cancels, so anything
            ' that is not a Range ends here.
            If TypeName(r) <> "Range" Then
                Return
            End If

            Dim i As Integer, ii As Integer
            Dim title() As String
            rng = r
            rngws = rng.Parent

            ' Selections with several areas are rejected before trimming.
            If rng.Areas.Count > 1 Then
                MsgBox("区域包含合并单元格，请改正再进行排序！", MsgBoxStyle.Information, "可拖动修改，获取区域")
                _selectedRange = Nothing
                SZ_tQY.Text = ""
                Return
            End If

            ' Trimming to the used cells gives Nothing when the selection lies wholly outside
            ' them.
            rng = AddinGlobals.ExcelApp.Intersect(rng, ExcelHelper.GetUsedCellRange(rngws, True))
            If rng Is Nothing Then
                MsgBox("你没有选择区域？重新选择吧!", MsgBoxStyle.Information, "可拖动修改，获取区域")
                _selectedRange = Nothing
                SZ_tQY.Text = ""
                Return
            End If

            ' The first row is the header, so at least one data row must remain.
            If rng.Rows.Count > 1 Then
                SZ_ComboBox1.Items.Clear()
                rng = rng.Areas(1)
                ReDim title(rng.Columns.Count - 1)
                ii = 0
                ' Loops over sheet column numbers, not positions: for C2:E10 the list is C列, D列,
                ' E列.
                For i = CInt(rng.Columns(1).Column) To CInt(rng.Columns(rng.Columns.Count).Column)
                    title(ii) = ExcelHelper.ColumnIndexToLetters(i) & "列"
                    ii += 1
                Next
                SZ_ComboBox1.Items.AddRange(title)
                ' Keeps the range as the user picked it, not the trimmed one.
                _selectedRange = r
                SZ_tQY.Text = _selectedRange.Address(False, False, Excel.XlReferenceStyle.xlA1)
                rngws = _selectedRange.Parent
                rngwb = rngws.Parent
                ' Select needs its sheet active, and the range may sit in another workbook.
                If rngwb.FullName <> AddinGlobals.ExcelApp.ActiveWorkbook.FullName Then
                    rngwb.Activate()
                End If
                rngws.Activate()
                _selectedRange.Select()
            Else
                MsgBox("请选择多行，但只有一行！", MsgBoxStyle.Information, "可拖动修改，获取区域")
                _selectedRange = Nothing
                SZ_tQY.Text = ""
                Return
            End If
        Catch ex As Exception
            ' Errors are not shown; the handler only releases the COM objects.
            AddinGlobals.RestoreExcelState()
        End Try
    End Sub

    Private Sub HandleHintClick(sender As Object, e As EventArgs)

    End Sub

End Class
End Namespace
