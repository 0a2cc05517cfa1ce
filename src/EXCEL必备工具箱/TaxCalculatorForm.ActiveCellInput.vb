Imports ExcelExport

Namespace EXCEL必备工具箱
Partial Public Class TaxCalculatorForm
    Inherits System.Windows.Forms.Form

    Private Sub OnDrawTabItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)
        AddinGlobals.DrawTabHeader(Me, TabControl1, e)
    End Sub

    Private Sub ShowHelp(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Disposing closes the form and releases its controls, so this instance cannot be shown
        ' again.
        Me.Dispose()
    End Sub

    Private Sub LoadActiveCellToText(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' With no open workbook there is no active cell to read, so return before touching it.
            If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                Return
            End If
            ' Only numeric cell values are copied and calculated; any other value leaves the input
            ' box and result unchanged.
            If IsNumeric(AddinGlobals.ExcelApp.ActiveCell.Value) Then
                NewText1.Text = AddinGlobals.ExcelApp.ActiveCell.Value
                OnCalculateClick(sender, e)
            End If
        Catch ex As Exception
            ' Any failure, including from Excel calls, is shown as the full exception text instead
            ' of propagating.
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as LoadActiveCellToText, but fills Text1 and runs the tax calculation.
    ''' </summary>
    Private Sub RefreshActiveCellText(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                Return
            End If
            If IsNumeric(AddinGlobals.ExcelApp.ActiveCell.Value) Then
                Text1.Text = AddinGlobals.ExcelApp.ActiveCell.Value
                CalculateTax_Click(sender, e)
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Each mode sets the caption, hint and visible inputs, and clears AmountBox so an old result
    ''' is not shown under a new mode.
    ''' </summary>
    Public Sub UpdateControlStates()
        If Option1.Checked = True Then
            Label1.Text = "待转换公式："
            Label2.Text = "说明：只支持输入以等号开始的单条公式，且引用单元格及函数内的括号必须是英文括号；多参数的函数,参数间的分隔符必须是英文逗号"
            Label6.Text = ""
            Label4.Visible = True
            Text3.Visible = True
            Label5.Visible = True
            Text4.Visible = True
            AmountBox.Text = ""
        End If
        If Option2.Checked = True Then
            Label1.Text = "待转换公式："
            Label2.Text = "说明：只支持输入以等号开始的单条公式，且公式内的运算符必须是英文加减乘除符号，括号必须是英文括号；多参数的函数,参数间的分隔符必须是英文逗号。"
            Label6.Text = "行数："
            Label4.Visible = True
            Text3.Visible = True
            Label5.Visible = True
            Text4.Visible = True
            AmountBox.Text = ""
        End If
        If Option3.Checked = True Then
            Label1.Text = ""
            Label2.Text = "说明：按下「开始计算」键后，会自动抓取Excel中的公式计算结果"
            Label6.Text = ""
            ' This mode reads results from Excel, so the formula input boxes are hidden.
            Label4.Visible = False
            Text3.Visible = False
            Label5.Visible = False
            Text4.Visible = False
            AmountBox.Text = ""
        End If
        ' Recalculates right after a mode switch, but only once a last sheet name has been
        ' recorded.
        If AddinGlobals.LastSheetName <> "" Then
            OnCalculateClick(Me, New EventArgs())
        End If
    End Sub

End Class
End Namespace
