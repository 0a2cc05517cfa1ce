Namespace EXCEL必备工具箱
Partial Public Class TaxCalculatorForm
    Inherits System.Windows.Forms.Form

    Private Sub CalculateTax_Click(sender As Object, e As EventArgs)
        Dim quickDeduction As Decimal
        Dim taxRate As Decimal
        Dim tax As Decimal
        Dim afterTaxIncome As Decimal
        Dim deduction As Decimal
        Dim i As Short
        Dim grossIncome As Decimal
        Dim taxableIncome As Decimal
        Dim monthlyAmount As Decimal

        If ExcelExport.AddinGlobals.LastSheetName = "" Then
            ExcelExport.AddinGlobals.RefreshLastSheetName()
            If ExcelExport.AddinGlobals.LastSheetName = "" Then
                Me.Close()
                Call New ZCTIP().ShowDialog()
                Exit Sub
            End If
        End If

        Try
            If Option1.Checked Then
                ' Val reads only a leading number, so text that is not a number counts as 0.
                taxableIncome = Val(Text1.Text) - Val(AmountBox.Text)
                If taxableIncome > 0 Then
                    Select Case taxableIncome
                        ' Bracket limits are inclusive, so exactly 3000 is taxed at 3%.
                        Case Is <= 3000
                            taxRate = 0.03D
                            quickDeduction = 0
                        Case Is <= 12000
                            taxRate = 0.1D
                            quickDeduction = 210
                        Case Is <= 25000
                            taxRate = 0.2D
                            quickDeduction = 1410
                        Case Is <= 35000
                            taxRate = 0.25D
                            quickDeduction = 2660
                        Case Is <= 55000
                            taxRate = 0.3D
                            quickDeduction = 4410
                        Case Is <= 80000
                            taxRate = 0.35D
                            quickDeduction = 7160
                        Case Is > 80000
                            taxRate = 0.45D
                            quickDeduction = 15160
                    End Select
                    tax = ExcelExport.AddinGlobals.ExcelApp.WorksheetFunction.Round(taxableIncome * taxRate - quickDeduction, 2)
                End If
                ' When nothing is taxable, tax, rate and deduction stay 0 and are shown as 0.
                Text2.Text = Format(tax, "")
                Text3.Text = Format(taxRate, "")
                Text4.Text = Format(quickDeduction, "")
            End If

            If Option2.Checked Then
                taxableIncome = Val(Text1.Text) - Val(AmountBox.Text)
                ' The twelfth only picks the bracket. Tax still applies to the whole bonus with
                ' one quick deduction, so a 36000 bonus falls in the 3% bracket and is taxed 1080.
                monthlyAmount = taxableIncome / 12
                If monthlyAmount > 0 Then
                    Select Case monthlyAmount
                        Case Is <= 3000
                            taxRate = 0.03D
                            quickDeduction = 0
                        Case Is <= 12000
                            taxRate = 0.1D
                            quickDeduction = 210
                        Case Is <= 25000
                            taxRate = 0.2D
                            quickDeduction = 1410
                        Case Is <= 35000
                            taxRate = 0.25D
                            quickDeduction = 2660
                        Case Is <= 55000
                            taxRate = 0.3D
                            quickDeduction = 4410
                        Case Is <= 80000
                            taxRate = 0.35D
                            quickDeduction = 7160
                        Case Is > 80000
                            taxRate = 0.45D
                            quickDeduction = 15160
                    End Select
                    tax = ExcelExport.AddinGlobals.ExcelApp.WorksheetFunction.Round(taxableIncome * taxRate - quickDeduction, 2)
                End If
                Text2.Text = Format(tax, "")
                Text3.Text = Format(taxRate, "")
                Text4.Text = Format(quickDeduction, "")
            End If

            Dim candidates(7) As Decimal
            Dim deductions(7) As Decimal
            Dim rates(7) As Decimal

            If Option3.Checked Then
                afterTaxIncome = Val(Text1.Text)
                deduction = Val(AmountBox.Text)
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
                For i = 1 To 7
                    ' Each candidate inverts after-tax = gross - ((gross - deduction) * rate -
                    ' quick) for one bracket. With 10000 after tax and a 5000 deduction, bracket 2
                    ' gives (5000 - 210) / 0.9 + 5000 = 10322.22, whose 5322.22 taxable lands in
                    ' that same bracket.
                    candidates(i) = (afterTaxIncome - deduction - deductions(i)) / (1 - rates(i)) + deduction
                Next
                ' Max is taken over indexes 1 to 7 only, so the unused element 0 never enters. In
                ' the 10000 example bracket 1 gives only 10154.64, and the largest value is the
                ' answer.
                grossIncome = ExcelExport.AddinGlobals.ExcelApp.WorksheetFunction.Max(candidates(1), candidates(2), candidates(3), candidates(4), candidates(5), candidates(6), candidates(7))
                ' An after-tax amount below the deduction yields a gross below it, so the result
                ' box is left blank. With 4000 after tax and a 5000 deduction, gross is 3969.07.
                If grossIncome < deduction Then
                    Text2.Text = ""
                Else
                    Text2.Text = Format(grossIncome, "")
                End If
            End If
        Catch ex As Exception
            ' TopMost is dropped while the error message shows and restored afterwards.
            Me.TopMost = False
            ExcelExport.AddinGlobals.ReportError()
            Me.TopMost = True
        End Try
    End Sub

    Private Sub NewCalculation_Click(sender As Object, e As EventArgs)
        newTZ()
    End Sub

    Private Sub Exit_Click(sender As Object, e As EventArgs)
        UpdateControlStates()
    End Sub

End Class
End Namespace
