Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Public Class CellArithmeticForm

    ''' <summary>
    ''' Stays True until Load has restored the saved options, so the change handlers do not write
    ''' those settings back while they are being restored.
    ''' </summary>
    Private _loading As Boolean = True

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub CellArithmeticForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Icon = ExcelExport.AddinGlobals.GetFormIcon(Me)
        Me.ComboBox1.SelectedIndex = 0
        Me.TextBox1.Focus()
        Me.TextBox1.Text = ""

        Dim setting As String = ExcelExport.AddinGlobals.ReadSetting("ArithmeticRound")
        If setting = "True" Then
            Me.CheckBox1.Checked = True
        Else
            Me.CheckBox1.Checked = False
        End If

        setting = ExcelExport.AddinGlobals.ReadSetting("ArithmeticDigits")
        If setting <> "" Then
            Me.NumericUpDown1.Value = CDec(Val(setting))
        End If

        ' The digits box starts disabled and is enabled only when rounding is on.
        If Me.CheckBox1.Checked Then
            Me.NumericUpDown1.Enabled = True
        End If

        _loading = False
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ExcelExport.AddinGlobals.ShowHelp(Me)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim amount As Decimal
        Dim mode As Integer
        Dim sheet As Excel.Worksheet
        Dim rng As Excel.Range
        Dim roundResult As Boolean
        Dim cell As Excel.Range
        Dim formula As String
        Dim value As Object
        Dim digits As Integer

        Try
            With ExcelExport.AddinGlobals.ExcelApp
                Dim inputText As String = Trim(Me.TextBox1.Text)
                ' Empty input or a zero amount leaves the sheet untouched.
                If inputText = "" Or inputText = "0" Then Exit Sub

                amount = CDec(Val(inputText))
                If amount = 0 Then Exit Sub
                inputText = amount.ToString(System.Globalization.CultureInfo.InvariantCulture)
                ' The index picks the operation: 0 add, 1 subtract, 2 multiply, 3 divide.
                mode = Me.ComboBox1.SelectedIndex

                If TypeName(.Selection) <> "Range" Then
                    MsgBox("请先选择单元格区域！", MsgBoxStyle.Critical, "提示")
                    Exit Sub
                End If

                sheet = .ActiveSheet
                ' Restricts the loop to used cells. The result is Nothing when the selection lies
                ' wholly outside the used range.
                rng = .Intersect(.Selection, sheet.UsedRange)

                If rng Is Nothing Then
                    MsgBox("所选区域没有数据！", MsgBoxStyle.Critical, "提示")
                    Exit Sub
                End If

                ' The empty check applies only to a single cell. In larger ranges, empty cells
                ' fail IsNumeric and are left as they are.
                If Validation.ExcelHelper.CountCells(rng) = 1 Then
                    If rng.Value Is Nothing Then
                        MsgBox("所选单元格为空！", MsgBoxStyle.Information, "提示")
                        Exit Sub
                    End If
                End If

                If sheet.ProtectContents Then
                    MsgBox("工作表已保护，请先撤销保护！", MsgBoxStyle.Information, "提示")
                    Exit Sub
                End If

                value = Nothing
                formula = ""
                roundResult = Me.CheckBox1.Checked
                digits = CInt(Me.NumericUpDown1.Value)

                .ScreenUpdating = False
                ' Must stay before the loop so it gets the range before any cell changes.
                SheetExport.ExcelSheetExporter.SaveUndo(rng, 0)

                For Each cell In rng
                    value = cell.Value
                    If Not Validation.ExcelHelper.IsErrorValue(value) Then
                        ' Formulas are tested before values, so a formula cell keeps being a
                        ' formula instead of being replaced by its result.
                        If Strings.Left(CStr(cell.Formula), 1) = "=" Then
                            formula = CStr(cell.Formula)
                            Select Case mode
                                Case 0
                                    ' Drops the leading "=" and appends the input amount. For
                                    ' example, "=A1" with multiply and "3" gives "A1*3", then
                                    ' "=A1*3" or "=ROUND(A1*3,2)".
                                    formula = Strings.Right(formula, Len(formula) - 1) & "+" & inputText
                                Case 1
                                    formula = Strings.Right(formula, Len(formula) - 1) & "-" & inputText
                                Case 2
                                    formula = Strings.Right(formula, Len(formula) - 1) & "*" & inputText
                                Case 3
                                    formula = Strings.Right(formula, Len(formula) - 1) & "/" & inputText
                            End Select

                            If roundResult Then
                                formula = "=ROUND(" & formula & "," & CStr(digits) & ")"
                            Else
                                formula = "=" & formula
                            End If
                            cell.Formula = formula
                        ElseIf IsNumeric(value) Then
                            Select Case mode
                                Case 0
                                    value = value + amount
                                Case 1
                                    value = value - amount
                                Case 2
                                    value = value * amount
                                Case 3
                                    value = value / amount
                            End Select

                            If roundResult Then
                                value = ExcelExport.AddinGlobals.ExcelApp.WorksheetFunction.Round(CDbl(value), digits)
                            End If
                            cell.Value = value
                        End If
                    End If
                Next

                If roundResult Then
                    Try
                        If digits = 0 Then
                            formula = "0"
                        ElseIf digits > 0 Then
                            ' For example, 2 digits gives "0.00". Format failures are ignored, so
                            ' the new values stay written.
                            formula = "0." & StrDup(digits, "0")
                        End If
                        rng.NumberFormatLocal = formula
                    Catch ex As Exception
                    End Try
                End If

                .ScreenUpdating = True
            End With

            SheetExport.ExcelSheetExporter.ShowStatus("运算")
            Validation.ExcelHelper.ShowTimedMessage("完成！", MsgBoxStyle.Information, "提示")

        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Try
            ' Lets Excel's input box appear above this dialog. TopMost is restored afterwards.
            Me.TopMost = False

            ' Type 8 asks for a cell reference. Cancelling returns a non-Range value, which is
            ' ignored.
            Dim picked As Object = ExcelExport.AddinGlobals.ExcelApp.InputBox("请选择一个单元格", "提示", , , , , , 8)

            If TypeName(picked) = "Range" Then
                ' Only the first cell of the picked range is read.
                Dim cellValue As Object = Validation.ExcelHelper.ReadCellValue(CType(picked.Cells(1), Excel.Range).Value, False, False)
                If cellValue IsNot Nothing Then
                    Me.TextBox1.Text = CStr(cellValue)
                End If
            End If

            Me.TopMost = True
            Me.Activate()
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        If _loading Then Exit Sub

        Me.NumericUpDown1.Enabled = Me.CheckBox1.Checked
        ' Saves "True" or an empty string. Load treats anything but "True" as unchecked.
        ExcelExport.AddinGlobals.SaveSetting("ArithmeticRound", CStr(IIf(Me.CheckBox1.Checked, "True", "")))
    End Sub

    Private Sub NumericUpDown1_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown1.ValueChanged
        If _loading Then Exit Sub

        ExcelExport.AddinGlobals.SaveSetting("ArithmeticDigits", Me.NumericUpDown1.Value.ToString())
    End Sub
End Class
End Namespace
