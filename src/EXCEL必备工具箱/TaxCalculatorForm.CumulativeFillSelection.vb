Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class TaxCalculatorForm
        Inherits Form

        Private Sub OnCalculateTaxClick(sender As Object, e As EventArgs)
            Dim i As Integer
            Dim mode As Integer
            Dim selectedRange As Excel.Range
            Dim cell As Excel.Range
            Dim quickDeduction As Decimal
            Dim taxableIncome As Decimal
            Dim afterTax As Decimal
            Dim deduction As Decimal
            Dim preTax As Decimal
            Dim app As Excel.Application
            Dim modeText As String
            Dim income As Decimal
            Dim months As Integer
            Dim rate As Decimal

            Try
                If ExcelExport.AddinGlobals.LastSheetName = "" Then
                    ExcelExport.AddinGlobals.LoadLastSheetName()
                    If ExcelExport.AddinGlobals.LastSheetName = "" Then
                        Me.Close()
                        Call New ZCTIP().ShowDialog()
                        Exit Sub
                    End If
                End If
                If ExcelExport.AddinGlobals.LastSheetName = "" Then Exit Sub

                months = SelectComboBox.SelectedIndex + 1
                ' Val gives 0 for non-numeric text. Index 0 means one month.
                deduction = CDec(Val(ScriptTextBox.Text) * months)
                ' Only indices 1 to 7 are used.
                Dim rates(7) As Decimal
                Dim quickDeductions(7) As Decimal
                Dim preTaxCandidates(7) As Decimal

                ' With neither option checked, mode stays 0 and no cell is written.
                If NOption1.Checked Then
                    mode = 1
                End If
                If NOption3.Checked Then
                    mode = 3
                End If

                app = ExcelExport.AddinGlobals.ExcelApp
                If TypeName(app.Selection) <> CStr(LookupMessage(8906)) Then Exit Sub
                selectedRange = Validation.ExcelHelper.GetSelectedRange(True)
                If selectedRange Is Nothing Then Exit Sub

                Me.Hide()
                modeText = ResourceStrings.StringTable.GetString(691430)
                If mode = 3 Then
                    modeText = CStr(LookupMessage(691452))
                End If
                i = MsgBox(ResourceStrings.StringTable.GetString(691472) & modeText & ResourceStrings.StringTable.GetString(691534), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, LookupMessage(380))
                Me.Show()
                If i = MsgBoxResult.No Then Exit Sub

                Me.Close()
                ' This clears fill colour across the whole used range, not just the selection.
                SheetExport.ExcelSheetExporter.SetInteriorColorIndex(CType(app.ActiveSheet, Excel.Worksheet).UsedRange, 0)

                For Each cell In selectedRange
                    ' Cells whose value type is not in the listed names are skipped.
                    If InStr(ResourceStrings.StringTable.GetString(630898), TypeName(cell.Value)) > 0 Then
                        If mode = 1 Then
                            taxableIncome = CDec(cell.Value - deduction)
                            ' Zero or negative taxable income writes zero tax to the next column.
                            If taxableIncome > 0 Then
                                income = taxableIncome
                                ' Rate times income minus the quick deduction matches
                                ' bracket-by-bracket tax. At 36000, 3% gives 1080 and 10% − 2520
                                ' also gives 1080. For 50000: 5000 − 2520 = 2480.
                                If income <= 36000 Then
                                    rate = 0.03D
                                    quickDeduction = 0
                                ElseIf income <= 144000 Then
                                    rate = 0.1D
                                    quickDeduction = 2520
                                ElseIf income <= 300000 Then
                                    rate = 0.2D
                                    quickDeduction = 16920
                                ElseIf income <= 420000 Then
                                    rate = 0.25D
                                    quickDeduction = 31920
                                ElseIf income <= 660000 Then
                                    rate = 0.3D
                                    quickDeduction = 52920
                                ElseIf income <= 960000 Then
                                    rate = 0.35D
                                    quickDeduction = 85920
                                ElseIf income > 960000 Then
                                    rate = 0.45D
                                    quickDeduction = 181920
                                End If
                                cell.Offset(0, 1).Value = app.WorksheetFunction.Round(CDbl(taxableIncome * rate - quickDeduction), 2)
                            Else
                                cell.Offset(0, 1).Value = 0
                            End If
                        End If

                        If mode = 3 Then
                            afterTax = CDec(cell.Value)
                            rates(1) = 0.03D
                            rates(2) = 0.1D
                            rates(3) = 0.2D
                            rates(4) = 0.25D
                            rates(5) = 0.3D
                            rates(6) = 0.35D
                            rates(7) = 0.45D
                            quickDeductions(1) = 0
                            quickDeductions(2) = 2520
                            quickDeductions(3) = 16920
                            quickDeductions(4) = 31920
                            quickDeductions(5) = 52920
                            quickDeductions(6) = 85920
                            quickDeductions(7) = 181920
                            ' Reusing i is fine here, because the dialog answer was already
                            ' checked.
                            For i = 1 To 7
                                ' Each candidate assumes the income falls in bracket i. Gross =
                                ' (net − deduction − quick deduction) / (1 − rate) + deduction.
                                preTaxCandidates(i) = (afterTax - deduction - quickDeductions(i)) / (1 - rates(i)) + deduction
                            Next
                            ' Tax on taxable income is the largest of the bracket lines, so
                            ' inverting it takes the largest candidate. With net 100000 and
                            ' deduction 60000, bracket 2 gives 41644.44 + 60000 = 101644.44.
                            preTax = CDec(app.WorksheetFunction.Max(preTaxCandidates(1), preTaxCandidates(2), preTaxCandidates(3), preTaxCandidates(4), preTaxCandidates(5), preTaxCandidates(6), preTaxCandidates(7)))
                            ' A net amount below the deduction yields every candidate below the
                            ' deduction, so a message is written in place of a number.
                            If preTax >= deduction Then
                                cell.Offset(0, 1).Value = app.WorksheetFunction.Round(CDbl(preTax), 2)
                            Else
                                cell.Offset(0, 1).Value = LookupMessage(689954)
                            End If
                        End If
                    End If
                Next

                app = Nothing
                SheetExport.ExcelSheetExporter.CommitBackup(LookupMessage(691684))
                MsgBox(ResourceStrings.StringTable.GetString(691708), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
            Catch ex As Exception
                ' Dropping TopMost lets the error box appear above the form.
                Me.TopMost = False
                MsgBox(ex.Message)
                Me.TopMost = True
            End Try
        End Sub

    End Class
End Namespace
