Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class TaxCalculatorForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Writes one result per selected cell into the cell to its right, using the mode picked by
        ''' the three options and the amount in AmountBox.
        ''' </summary>
        Private Sub HandleCalculateClick(ByVal sender As Object, ByVal e As EventArgs)
            Dim answer As Integer
            Dim mode As Integer
            Dim selRange As Excel.Range
            Dim cell As Excel.Range
            Dim deduction As Decimal
            Dim taxable, rate, netIncome, baseAmount As Decimal
            Dim gross As Decimal
            Dim salaryLevel As Decimal
            Dim monthlyBonus, bonusLevel As Decimal
            Dim xlApp As Excel.Application
            Try
                If ExcelExport.AddinGlobals.LastSheetName = "" Then
                    RefreshView()
                    If ExcelExport.AddinGlobals.LastSheetName = "" Then
                        Me.Close()
                        Call New ZCTIP().ShowDialog()
                        Exit Sub
                    End If
                End If
                If ExcelExport.AddinGlobals.LastSheetName = "" Then Exit Sub

                Dim rates(7) As Decimal
                Dim deductions(7) As Decimal
                Dim grossCandidates(7) As Decimal
                ' Val reads only the leading number, so blank or non-numeric text gives a base of
                ' 0.
                baseAmount = CDec(Val(AmountBox.Text))
                ' If no option is checked, mode stays 0 and no cell is written. If several are
                ' checked, the later check wins.
                If GetOption1(Me).Checked Then mode = 1
                If Option2.Checked Then mode = 2
                If GetOption3(Me).Checked Then mode = 3

                xlApp = ExcelExport.AddinGlobals.ExcelApp
                If TypeName(xlApp.Selection) <> CStr(LookupMessage(8906)) Then Exit Sub
                selRange = Validation.ExcelHelper.GetSelectedRange(True)
                Me.Hide()
                ' On No the form stays open. On Yes the used range is backed up before any cell is
                ' changed.
                answer = MsgBox(LookupMessage(689980), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, ResourceStrings.StringTable.GetString(380))
                Me.Show()
                If answer = MsgBoxResult.No Then Exit Sub
                Me.Close()
                SheetExport.ExcelSheetExporter.BackupRange(CType(xlApp.ActiveSheet, Excel.Worksheet).UsedRange, 0)

                For Each cell In selRange
                    ' Cells whose value type is not in this list are skipped and their neighbours
                    ' left untouched.
                    If InStr(ResourceStrings.StringTable.GetString(630898), TypeName(cell.Value)) > 0 Then
                        '-----工资薪金
                        If mode = 1 Then
                            ' A result of zero or less writes nothing, so any old value beside the
                            ' cell remains.
                            taxable = cell.Value - baseAmount
                            If taxable > 0 Then
                                salaryLevel = taxable
                                ' Tax is taxable × rate − quick deduction. For example, 10000 →
                                ' 10000 × 0.1 − 210 = 790.
                                If salaryLevel <= 3000 Then
                                    rate = 0.03D
                                    deduction = 0
                                ElseIf salaryLevel <= 12000 Then
                                    rate = 0.1D
                                    deduction = 210
                                ElseIf salaryLevel <= 25000 Then
                                    rate = 0.2D
                                    deduction = 1410
                                ElseIf salaryLevel <= 35000 Then
                                    rate = 0.25D
                                    deduction = 2660
                                ElseIf salaryLevel <= 55000 Then
                                    rate = 0.3D
                                    deduction = 4410
                                ElseIf salaryLevel <= 80000 Then
                                    rate = 0.35D
                                    deduction = 7160
                                ElseIf salaryLevel > 80000 Then
                                    rate = 0.45D
                                    deduction = 15160
                                End If
                                ' Excel's ROUND rounds halves away from zero, not to even.
                                cell.Offset(0, 1).Value = xlApp.WorksheetFunction.Round(taxable * rate - deduction, 2)
                            End If
                        End If

                        '-----年终奖
                        If mode = 2 Then
                            taxable = cell.Value - baseAmount
                            ' The bracket comes from one twelfth of the bonus, but the rate
                            ' applies to the whole bonus and the deduction is taken once. For
                            ' example, 36000 → 3000 a month → 3% → 1080.
                            monthlyBonus = taxable / 12
                            If monthlyBonus > 0 Then
                                bonusLevel = monthlyBonus
                                If bonusLevel <= 3000 Then
                                    rate = 0.03D
                                    deduction = 0
                                ElseIf bonusLevel <= 12000 Then
                                    rate = 0.1D
                                    deduction = 210
                                ElseIf bonusLevel <= 25000 Then
                                    rate = 0.2D
                                    deduction = 1410
                                ElseIf bonusLevel <= 35000 Then
                                    rate = 0.25D
                                    deduction = 2660
                                ElseIf bonusLevel <= 55000 Then
                                    rate = 0.3D
                                    deduction = 4410
                                ElseIf bonusLevel <= 80000 Then
                                    rate = 0.35D
                                    deduction = 7160
                                ElseIf bonusLevel > 80000 Then
                                    rate = 0.45D
                                    deduction = 15160
                                End If
                                cell.Offset(0, 1).Value = xlApp.WorksheetFunction.Round(taxable * rate - deduction, 2)
                            End If
                        End If

                        '-----税后反推税前
                        If mode = 3 Then
                            netIncome = cell.Value
                            rates(1) = 0.03D
                            rates(2) = 0.1D
                            rates(3) = 0.2D
                            rates(4) = 0.25D
                            rates(5) = 0.3D
                            rates(6) = 0.35D
                            rates(7) = 0.45D
                            deductions(1) = 0
                            deductions(2) = 210
                            deductions(3) = 1410
                            deductions(4) = 2660
                            deductions(5) = 4410
                            deductions(6) = 7160
                            deductions(7) = 15160
                            ' For each bracket, this solves net = gross − ((gross − base) × rate −
                            ' deduction) for gross. The variable answer is reused here as the
                            ' counter.
                            For answer = 1 To 7
                                grossCandidates(answer) = (netIncome - baseAmount - deductions(answer)) / (1 - rates(answer)) + baseAmount
                            Next
                            ' The largest candidate is the one whose bracket applies. For example,
                            ' with base 5000 and net 8000, the candidates are 8092.78, 8100 and
                            ' 6987.5, so the result is 8100.
                            gross = xlApp.WorksheetFunction.Max(grossCandidates(1), grossCandidates(2), grossCandidates(3), grossCandidates(4), grossCandidates(5), grossCandidates(6), grossCandidates(7))
                            ' A net amount below the base gives candidates below the base, so the
                            ' message text is written instead.
                            If gross >= baseAmount Then
                                cell.Offset(0, 1).Value = xlApp.WorksheetFunction.Round(gross, 2)
                            Else
                                cell.Offset(0, 1).Value = ResourceStrings.StringTable.GetString(689954)
                            End If
                        End If
                    End If
                Next

                xlApp = Nothing
                SheetExport.ExcelSheetExporter.CommitBackup(ResourceStrings.StringTable.GetString(690208))
                MsgBox(ResourceStrings.StringTable.GetString(690228), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
            Catch ex As Exception
                Me.TopMost = False
                ExcelExport.AddinGlobals.ReportError()
                Me.TopMost = True
            End Try
        End Sub

    End Class
End Namespace
