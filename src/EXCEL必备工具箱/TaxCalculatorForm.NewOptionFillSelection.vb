Imports Microsoft.Office.Interop

Namespace EXCEL必备工具箱
Partial Public Class TaxCalculatorForm
    Inherits Form

    Private Sub CalculateButtonClick(a As Object, b As EventArgs)
        Try
            Dim Arr表(7) As Decimal
            Dim Arrsj(7) As Decimal
            Dim Arr税基(7) As Decimal
            ' Non-numeric text gives a threshold of 0.
            Dim 起征点 As Decimal = Val(NewJS.Text)
            ' With no option checked this stays 0, so nothing is written, yet completion is still
            ' reported.
            Dim 选择1 As Integer
            If Me.NewOption1.Checked Then 选择1 = 1
            If Me.NewOption2.Checked Then 选择1 = 2
            If Me.NewOption3.Checked Then 选择1 = 3
            Dim wps As Excel.Application = ExcelExport.AddinGlobals.ExcelApp
            If TypeName(wps.Selection) <> DirectCast(LookupMessage(8906), String) Then Exit Sub
            Dim Rng As Excel.Range = Validation.ExcelHelper.GetSelectedRange(True)
            ' The dialog is hidden so the prompt shows in front, and shown again so answering No
            ' leaves it open.
            Me.Hide()
            Dim 确认 As MsgBoxResult = MsgBox(LookupMessage(689980), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, LookupMessage(380))
            Me.Show()
            If 确认 = MsgBoxResult.No Then Exit Sub
            Me.Close()
            ' The undo state is saved before any cell is written.
            SheetExport.ExcelSheetExporter.SaveUndoState(CType(wps.ActiveSheet, Excel.Worksheet).UsedRange, 0)
            Dim 税基, 税基2, 月均, 年终奖, 税率, 税率速算扣除数, 税后, Mx As Decimal
            For Each FRng As Excel.Range In Rng
                If InStr(ResourceStrings.StringTable.GetString(630898), TypeName(FRng.Value)) > 0 Then
                    If 选择1 = 1 Then
                        税基 = CDec(FRng.Value - 起征点)
                        ' A base of zero or less writes nothing, so the neighbouring cell keeps
                        ' its old value.
                        If 税基 > 0 Then
                            税基2 = 税基
                            If 税基2 <= 1500 Then
                                税率 = 0.03
                                税率速算扣除数 = 0
                            ElseIf 税基2 <= 4500 Then
                                税率 = 0.1
                                税率速算扣除数 = 105
                            ElseIf 税基2 <= 9000 Then
                                税率 = 0.2
                                税率速算扣除数 = 555
                            ElseIf 税基2 <= 35000 Then
                                税率 = 0.25
                                税率速算扣除数 = 1005
                            ElseIf 税基2 <= 55000 Then
                                税率 = 0.3
                                税率速算扣除数 = 2755
                            ElseIf 税基2 <= 80000 Then
                                税率 = 0.35
                                税率速算扣除数 = 5505
                            Else
                                税率 = 0.45
                                税率速算扣除数 = 13505
                            End If
                            ' Example: base 5000 falls at 20% with deduction 555, so the tax is
                            ' 445. Results overwrite the cell to the right.
                            FRng.Offset(0, 1).Value = wps.WorksheetFunction.Round(税基 * 税率 - 税率速算扣除数, 2)
                        End If
                    End If
                    ' The bracket is chosen from one twelfth of the amount, but the rate applies
                    ' to the whole amount. Example: base 24000 gives 2000 a month, so 10% and 105,
                    ' and the tax is 2295.
                    If 选择1 = 2 Then
                        税基 = CDec(FRng.Value - 起征点)
                        月均 = 税基 / 12
                        If 月均 > 0 Then
                            年终奖 = 月均
                            If 年终奖 <= 1500 Then
                                税率 = 0.03
                                税率速算扣除数 = 0
                            ElseIf 年终奖 <= 4500 Then
                                税率 = 0.1
                                税率速算扣除数 = 105
                            ElseIf 年终奖 <= 9000 Then
                                税率 = 0.2
                                税率速算扣除数 = 555
                            ElseIf 年终奖 <= 35000 Then
                                税率 = 0.25
                                税率速算扣除数 = 1005
                            ElseIf 年终奖 <= 55000 Then
                                税率 = 0.3
                                税率速算扣除数 = 2755
                            ElseIf 年终奖 <= 80000 Then
                                税率 = 0.35
                                税率速算扣除数 = 5505
                            Else
                                税率 = 0.45
                                税率速算扣除数 = 13505
                            End If
                            FRng.Offset(0, 1).Value = wps.WorksheetFunction.Round(税基 * 税率 - 税率速算扣除数, 2)
                        End If
                    End If
                    If 选择1 = 3 Then
                        税后 = CDec(FRng.Value)
                        Arr表(1) = 0.03
                        Arr表(2) = 0.1
                        Arr表(3) = 0.2
                        Arr表(4) = 0.25
                        Arr表(5) = 0.3
                        Arr表(6) = 0.35
                        Arr表(7) = 0.45
                        Arrsj(1) = 0
                        Arrsj(2) = 105
                        Arrsj(3) = 555
                        Arrsj(4) = 1005
                        Arrsj(5) = 2755
                        Arrsj(6) = 5505
                        Arrsj(7) = 13505
                        For n = 1 To 7
                            ' Each candidate inverts one bracket, and the largest is kept. Example
                            ' with threshold 3500 and after-tax 5000: bracket 1 gives 5046.39 and
                            ' bracket 2 gives 5050, which is the maximum. Check: 1550 taxable ×
                            ' 10% − 105 = 50 tax.
                            Arr税基(n) = (税后 - 起征点 - Arrsj(n)) / (1 - Arr表(n)) + 起征点
                        Next
                        Mx = wps.WorksheetFunction.Max(Arr税基(1), Arr税基(2), Arr税基(3), Arr税基(4), Arr税基(5), Arr税基(6), Arr税基(7))
                        ' An after-tax amount below the threshold yields candidates below it, so a
                        ' message is written instead of a figure.
                        If Mx >= 起征点 Then
                            FRng.Offset(0, 1).Value = wps.WorksheetFunction.Round(Mx, 2)
                        Else
                            FRng.Offset(0, 1).Value = LookupMessage(689954)
                        End If
                    End If
                End If
            Next
            wps = Nothing
            SheetExport.ExcelSheetExporter.SetUndoAction(ResourceStrings.StringTable.GetString(690208))
            MsgBox(LookupMessage(690228), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
        Catch ex As Exception
            ' TopMost is dropped so the error message can appear above the dialog.
            Me.TopMost = False
            ExcelExport.AddinGlobals.ReportError()
            Me.TopMost = True
        End Try
    End Sub

End Class
End Namespace
