Namespace EXCEL必备工具箱
Partial Public Class TaxCalculatorForm
    Inherits System.Windows.Forms.Form

    Private Sub CalculateButton_Click(sender As Object, e As EventArgs)
        Dim bonus, rate, tax, monthlyAverage, result, amount As Decimal
        Dim rateValue As Single
        Dim deduction As Integer
        Dim quickDeduction As Decimal
        If ExcelExport.AddinGlobals.LastSheetName = "" Then
            ExcelExport.AddinGlobals.ZCRoleChangeModule()
            ' Recheck after the role-change call. If the sheet name is still empty, the form
            ' closes before the notice is shown.
            If ExcelExport.AddinGlobals.LastSheetName = "" Then
                Me.Close()
                Dim tips As New ZCTIP
                tips.ShowDialog()
                Return
            End If
        End If
        If ExcelExport.AddinGlobals.LastSheetName <> "" Then
            Try
                If RadioButton1.Checked Then
                    ' Val reads only the leading number, so non-numeric text becomes 0.
                    bonus = CDec(Val(QNText1.Text))
                    ' A zero or negative bonus skips the bracket lookup, so tax, rate and quick
                    ' deduction all show as 0.
                    If bonus / 12 > 0 Then
                        monthlyAverage = bonus / 12
                        '按月平均额确定税率和速算扣除数
                        If monthlyAverage <= 3000 Then
                            rate = 0.03D
                            quickDeduction = 0
                        ElseIf monthlyAverage <= 12000 Then
                            rate = 0.1D
                            quickDeduction = 210
                        ElseIf monthlyAverage <= 25000 Then
                            rate = 0.2D
                            quickDeduction = 1410
                        ElseIf monthlyAverage <= 35000 Then
                            rate = 0.25D
                            quickDeduction = 2660
                        ElseIf monthlyAverage <= 55000 Then
                            rate = 0.3D
                            quickDeduction = 4410
                        ElseIf monthlyAverage <= 80000 Then
                            rate = 0.35D
                            quickDeduction = 7160
                        Else
                            rate = 0.45D
                            quickDeduction = 15160
                        End If
                        ' Bracket is chosen on the monthly average but applied to the whole bonus.
                        ' For example, 60000 averages 5000 a month, giving 10% and 210, so 60000 *
                        ' 0.1 - 210 = 5790. Excel's ROUND keeps two decimals.
                        tax = CDec(ExcelExport.AddinGlobals.ExcelApp.WorksheetFunction.Round(CDbl(bonus * rate - quickDeduction), 2))
                    End If
                    QNText2.Text = tax & CStr(LookupMessage(38856))
                    QNText3.Text = rate & CStr(LookupMessage(689942))
                    QNText4.Text = quickDeduction & CStr(LookupMessage(86008))
                End If
                If RadioButton2.Checked Then
                    result = 0
                    amount = 0
                    rateValue = 0
                    deduction = 0
                    amount = CDec(Val(QNText1.Text))
                    result = ComputeBonusTax(amount, rateValue, deduction)
                    QNText2.Text = result & ResourceStrings.StringTable.GetString(38856)
                    QNText3.Text = rateValue & CStr(LookupMessage(689942))
                    QNText4.Text = deduction & CStr(LookupMessage(86008))
                End If
            Catch ex As Exception
                Me.TopMost = False
                InitializeModule()
                Me.TopMost = True
            End Try
        End If
    End Sub

End Class
End Namespace
