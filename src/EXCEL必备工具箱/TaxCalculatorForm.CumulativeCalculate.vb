Imports ExcelExport

Namespace EXCEL必备工具箱
    Partial Public Class TaxCalculatorForm
        Inherits Form

        Private Sub OnBackClick(sender As Object, e As EventArgs)
            AddinGlobals.ShowHelp(Me)
        End Sub

        Private Sub OnExitClick(sender As Object, e As EventArgs)
            Me.Close()
        End Sub

        Private Sub OnResetClick(sender As Object, e As EventArgs)
            AddinGlobals.ShowHelp(Me)
        End Sub

        Private Sub OnEmptyClick(sender As Object, e As EventArgs)
        End Sub

        Private Sub OnCalculateClick2(sender As Object, e As EventArgs)
            Me.Close()
        End Sub

        Private Sub OnClearClick(sender As Object, e As EventArgs)
            AddinGlobals.ShowHelp(Me)
        End Sub

        Private Sub OnLinkLabelClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
            MsgBox(ResourceStrings.StringTable.GetString(690244), MsgBoxStyle.Information, LookupMessage(380))
        End Sub

        Private Sub OnComputeClick(sender As Object, e As EventArgs)
            Dim 速算扣除数 As Decimal
            Dim 应纳税所得额 As Decimal
            Dim 税率 As Decimal
            Dim 税前总收入 As Decimal
            Dim 减除费用 As Decimal
            Dim i As Short
            Dim 最大值 As Decimal
            Dim 临界值() As Decimal
            Dim 扣除数() As Decimal
            Dim 税率表() As Decimal
            Dim 提示 As String
            Dim 应扣税额 As Decimal

            ' Index 0 means one month, so index 11 scales the monthly deduction by 12.
            Dim 月数 As Integer = SelectComboBox.SelectedIndex + 1

            ' The stored sheet name is reloaded once before the form closes and shows the dialog.
            If AddinGlobals.LastSheetName = "" Then
                AddinGlobals.LoadLastSheetName()
                If AddinGlobals.LastSheetName = "" Then
                    Me.Close()
                    Call New ZCTIP().ShowDialog()
                    Exit Sub
                End If
            End If

            If AddinGlobals.LastSheetName = "" Then Exit Sub

            If NOption3.Checked AndAlso CBool(CallByName(CallByName(sender, ResourceStrings.StringTable.GetString(107170), CallType.Get), ResourceStrings.StringTable.GetString(55534), CallType.Get, LookupMessage(691018))) Then
                MsgBox(LookupMessage(691026), MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(11940))
            End If

            Try
                If NOption1.Checked Then
                    应纳税所得额 = Val(NText1.Text) - Val(ScriptTextBox.Text) * 月数
                    ' Zero or negative taxable income leaves tax, rate and deduction at 0, and
                    ' those zeros are still displayed.
                    If 应纳税所得额 > 0 Then
                        ' Bounds are inclusive, so 36000 is taxed at 3% and 36000.01 at 10%. For
                        ' example, 100000 gives 100000 * 0.1 - 2520 = 7480.
                        Select Case 应纳税所得额
                            Case Is <= 36000
                                税率 = 0.03D
                                速算扣除数 = 0
                            Case Is <= 144000
                                税率 = 0.1D
                                速算扣除数 = 2520
                            Case Is <= 300000
                                税率 = 0.2D
                                速算扣除数 = 16920
                            Case Is <= 420000
                                税率 = 0.25D
                                速算扣除数 = 31920
                            Case Is <= 660000
                                税率 = 0.3D
                                速算扣除数 = 52920
                            Case Is <= 960000
                                税率 = 0.35D
                                速算扣除数 = 85920
                            Case Is > 960000
                                税率 = 0.45D
                                速算扣除数 = 181920
                        End Select
                        应扣税额 = AddinGlobals.ExcelApp.WorksheetFunction.Round(应纳税所得额 * 税率 - 速算扣除数, 2)
                    End If
                    NText2.Text = Format(应扣税额, ResourceStrings.StringTable.GetString(38856))
                    GetNText3(Me).Text = Format(税率, ResourceStrings.StringTable.GetString(689942))
                    NText4.Text = Format(速算扣除数, ResourceStrings.StringTable.GetString(86008))
                    ' The result is negative when the tax already paid exceeds the computed tax.
                    NText7.Text = Format(应扣税额 - AddinGlobals.ExcelApp.WorksheetFunction.Round(Val(Nyjgs.Text), 2), ResourceStrings.StringTable.GetString(38856))
                End If

                If NOption3.Checked Then
                    ' Arrays run 0 to 7 and index 0 stays unused, so Max only reads elements 1 to
                    ' 7.
                    ReDim 临界值(7)
                    ReDim 扣除数(7)
                    ReDim 税率表(7)
                    税前总收入 = Val(NText1.Text)
                    减除费用 = Val(ScriptTextBox.Text) * 月数

                    税率表(1) = 0.03D
                    税率表(2) = 0.1D
                    税率表(3) = 0.2D
                    税率表(4) = 0.25D
                    税率表(5) = 0.3D
                    税率表(6) = 0.35D
                    税率表(7) = 0.45D

                    扣除数(1) = 0
                    扣除数(2) = 2520
                    扣除数(3) = 16920
                    扣除数(4) = 31920
                    扣除数(5) = 52920
                    扣除数(6) = 85920
                    扣除数(7) = 181920

                    ' Each bracket's break-even is (income - deduction - quick deduction) / (1 -
                    ' rate) + deduction. For example, 100000 income with 60000 deduction gives
                    ' 40000 / 0.97 + 60000 = 101237.11 for bracket 1 and 37480 / 0.9 + 60000 =
                    ' 101644.44 for bracket 2.
                    For i = 1 To 7
                        临界值(i) = (税前总收入 - 减除费用 - 扣除数(i)) / (1 - 税率表(i)) + 减除费用
                    Next

                    最大值 = AddinGlobals.ExcelApp.WorksheetFunction.Max(临界值(1), 临界值(2), 临界值(3), 临界值(4), 临界值(5), 临界值(6), 临界值(7))

                    提示 = LookupMessage(85996)
                    If Val(GetNoteText1(Me).Text) > 0 Then
                        提示 = LookupMessage(691410)
                    End If

                    ' A maximum below the deduction is shown as the prompt text instead of an
                    ' amount.
                    If 最大值 >= 减除费用 Then
                        NText2.Text = Format(最大值, LookupMessage(38856))
                    Else
                        GetNText2(Me).Text = 提示
                    End If
                End If
            Catch ex As Exception
                ' TopMost is lifted so the message box is not hidden behind this form.
                Me.TopMost = False
                MsgBox(ex.Message)
                Me.TopMost = True
            End Try
        End Sub
    End Class
End Namespace
