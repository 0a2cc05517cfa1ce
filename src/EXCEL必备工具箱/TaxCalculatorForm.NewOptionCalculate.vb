Option Strict Off
Namespace EXCEL必备工具箱
Partial Public Class TaxCalculatorForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs whichever of the three option buttons is checked: monthly pay, yearly bonus, or gross
    ''' from net. Val reads only the leading number in a box, so text that is not a number counts as
    ''' 0.
    ''' </summary>
    Private Sub OnCalculateClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim quickDeduction As Decimal
        Dim monthlyAmount As Decimal
        Dim taxableAmount As Decimal
        Dim rate As Decimal
        Dim tax As Decimal
        Dim income As Decimal
        Dim baseAmount As Decimal
        Dim amount As Decimal
        Dim averageAmount As Decimal
        Dim i As Short
        Try
            If NewOption1.Checked Then
                taxableAmount = CDec(Val(NewText1.Text) - Val(NewJS.Text))
                ' A taxable amount of zero or less skips the lookup, so tax, rate and deduction
                ' stay at their default 0 and show as zero.
                If taxableAmount > 0 Then
                    amount = taxableAmount
                    If amount <= 1500 Then
                        rate = 0.03D
                        quickDeduction = 0
                    ElseIf amount <= 4500 Then
                        rate = 0.1D
                        quickDeduction = 105
                    ElseIf amount <= 9000 Then
                        rate = 0.2D
                        quickDeduction = 555
                    ElseIf amount <= 35000 Then
                        rate = 0.25D
                        quickDeduction = 1005
                    ElseIf amount <= 55000 Then
                        rate = 0.3D
                        quickDeduction = 2755
                    ElseIf amount <= 80000 Then
                        rate = 0.35D
                        quickDeduction = 5505
                    ElseIf amount > 80000 Then
                        rate = 0.45D
                        quickDeduction = 13505
                    End If
                    tax = CDec(ExcelExport.AddinGlobals.ExcelApp.WorksheetFunction.Round(CDbl(taxableAmount * rate - quickDeduction), 2))
                End If
                NewText2.Text = Format(tax, "#,##0.00")
                NewText3.Text = Format(rate, "#,##0.00")
                NewText4.Text = Format(quickDeduction, "#,##0")
            End If

            If NewOption2.Checked Then
                taxableAmount = CDec(Val(NewText1.Text) - Val(NewJS.Text))
                ' The bonus is divided by 12 only to pick the bracket; the rate and one quick
                ' deduction then apply to the whole amount. For 60000: 5000 a month gives 20% and
                ' 555, so tax = 60000 × 0.2 − 555 = 11445.
                monthlyAmount = taxableAmount / 12D
                If monthlyAmount > 0 Then
                    averageAmount = monthlyAmount
                    If averageAmount <= 1500 Then
                        rate = 0.03D
                        quickDeduction = 0
                    ElseIf averageAmount <= 4500 Then
                        rate = 0.1D
                        quickDeduction = 105
                    ElseIf averageAmount <= 9000 Then
                        rate = 0.2D
                        quickDeduction = 555
                    ElseIf averageAmount <= 35000 Then
                        rate = 0.25D
                        quickDeduction = 1005
                    ElseIf averageAmount <= 55000 Then
                        rate = 0.3D
                        quickDeduction = 2755
                    ElseIf averageAmount <= 80000 Then
                        rate = 0.35D
                        quickDeduction = 5505
                    ElseIf averageAmount > 80000 Then
                        rate = 0.45D
                        quickDeduction = 13505
                    End If
                    tax = CDec(ExcelExport.AddinGlobals.ExcelApp.WorksheetFunction.Round(CDbl(taxableAmount * rate - quickDeduction), 2))
                End If
                NewText2.Text = Format(tax, "#,##0.00")
                NewText3.Text = Format(rate, "#,##0.00")
                NewText4.Text = Format(quickDeduction, "#,##0")
            End If

            ' Indexes 1 to 7 match the brackets; index 0 is never used.
            Dim grossValues(7) As Decimal
            Dim deductions(7) As Decimal
            Dim rates(7) As Decimal
            If NewOption3.Checked Then
                income = CDec(Val(NewText1.Text))
                baseAmount = CDec(Val(NewJS.Text))
                rates(1) = 0.03D
                rates(2) = 0.1D
                rates(3) = 0.2D
                rates(4) = 0.25D
                rates(5) = 0.3D
                rates(6) = 0.35D
                rates(7) = 0.45D
                deductions(1) = 0
                deductions(2) = 105
                deductions(3) = 555
                deductions(4) = 1005
                deductions(5) = 2755
                deductions(6) = 5505
                deductions(7) = 13505
                For i = 1 To 7
                    ' Inverts net = taxable − (taxable × rate − deduction) for each bracket.
                    ' Because tax here equals the largest taxable × rate − deduction, the largest
                    ' candidate is the consistent one. Net 10000 with base 5000 gives 10556.25
                    ' through the 20% bracket.
                    grossValues(i) = (income - baseAmount - deductions(i)) / (1D - rates(i)) + baseAmount
                Next
                Dim result As Decimal = CDec(ExcelExport.AddinGlobals.ExcelApp.WorksheetFunction.Max(grossValues(1), grossValues(2), grossValues(3), grossValues(4), grossValues(5), grossValues(6), grossValues(7)))
                ' A gross below the base means the net never reached the base, so a message is
                ' shown instead of a number.
                If result < baseAmount Then
                    NewText2.Text = "鉴于你录入的收入金额只有  低于50000  不能使用补差法"
                Else
                    NewText2.Text = Format(result, "#,##0.00")
                End If
            End If
        Catch ex As Exception
            Me.TopMost = False
            InitializeModule()
            Me.TopMost = True
        End Try
    End Sub
End Class
End Namespace
