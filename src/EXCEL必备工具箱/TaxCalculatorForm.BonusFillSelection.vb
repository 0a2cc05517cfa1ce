Imports Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Public Class TaxCalculatorForm
    Inherits Form

    ''' <summary>
    ''' Checks that LastSheetName is set, confirms with the user, backs up the sheet, then writes
    ''' the tax for each qualifying cell into the cell to its right.
    ''' </summary>
    Private Sub RunCalculation(sender As Object, e As EventArgs)
        Dim myrange1 As Range, myrange2 As Range
        Dim amount As Decimal, monthlyAmount As Decimal
        Dim rate As Decimal, deduction As Decimal
        Dim xlApp As Microsoft.Office.Interop.Excel.Application
        Try
            ' An empty LastSheetName blocks calculation. RefreshView gets one chance to set it
            ' before the form closes and ZCTIP opens.
            If ExcelExport.AddinGlobals.LastSheetName = "" Then
                RefreshView()
                If ExcelExport.AddinGlobals.LastSheetName = "" Then
                    Me.Close()
                    Dim form As New ZCTIP
                    form.ShowDialog()
                    Exit Sub
                End If
            End If

            If ExcelExport.AddinGlobals.LastSheetName <> "" Then
                xlApp = ExcelExport.AddinGlobals.ExcelApp
                If TypeName(xlApp.Selection) = CStr(LookupMessage(8906)) Then
                    myrange1 = Validation.ExcelHelper.GetSelectedRange(True)
                    If myrange1 Is Nothing Then
                        Exit Sub
                    End If

                    ' The form is hidden so the confirmation box is not covered by it.
                    Me.Hide()
                    Dim answer As MsgBoxResult = MsgBox("该功能会将计算结果覆盖进原目标表格数据区域中！" & vbCrLf & "确定要继续么？", vbYesNo + vbQuestion, LookupMessage(380))
                    Me.Show()
                    If answer = vbNo Then
                        Exit Sub
                    End If

                    Me.Close()
                    ' The whole used range is backed up before the loop, so it is saved before any
                    ' result is written.
                    SheetExport.ExcelSheetExporter.BackupRange(CType(xlApp.ActiveSheet, Worksheet).UsedRange, 0)

                    For Each myrange2 In myrange1
                        ' Only cells whose value type name occurs in string 630898 are read. Other
                        ' cells are skipped and the cell to their right is left unchanged.
                        If InStr(ResourceStrings.StringTable.GetString(630898), TypeName(myrange2.Value)) > 0 Then
                            If GetQuickRadio1(Me).Checked Then
                                amount = CDec(myrange2.Value)
                                monthlyAmount = amount / 12
                                ' A zero or negative amount writes nothing.
                                If monthlyAmount > 0 Then
                                    ' The bracket is chosen from one twelfth of the amount, but
                                    ' the rate applies to the whole amount less one quick
                                    ' deduction. For example, 60000 gives 5000 a month, so 10% and
                                    ' 210, and the tax is 6000 - 210 = 5790.
                                    Select Case monthlyAmount
                                        Case Is <= 3000
                                            rate = 0.03D
                                            deduction = 0
                                        Case Is <= 12000
                                            rate = 0.1D
                                            deduction = 210
                                        Case Is <= 25000
                                            rate = 0.2D
                                            deduction = 1410
                                        Case Is <= 35000
                                            rate = 0.25D
                                            deduction = 2660
                                        Case Is <= 55000
                                            rate = 0.3D
                                            deduction = 4410
                                        Case Is <= 80000
                                            rate = 0.35D
                                            deduction = 7160
                                        Case Is > 80000
                                            rate = 0.45D
                                            deduction = 15160
                                    End Select
                                    myrange2.Offset(0, 1).Value = xlApp.WorksheetFunction.Round(amount * rate - deduction, 2)
                                End If
                            End If

                            ' This mode does not evaluate the bracket table above. Both modes are
                            ' checked separately on each cell.
                            If GetQuickRadio2(Me).Checked Then
                                amount = CDec(myrange2.Value)
                                myrange2.Offset(0, 1).Value = xlApp.WorksheetFunction.Round(CalculateBonusTax(amount, rate, deduction), 2)
                            End If
                        End If
                    Next

                    xlApp = Nothing
                    SheetExport.ExcelSheetExporter.CommitBackup(ResourceStrings.StringTable.GetString(691730))
                    If GetQuickRadio1(Me).Checked Then
                        MsgBox(ResourceStrings.StringTable.GetString(691762), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    End If
                    If QNr2.Checked Then
                        MsgBox(ResourceStrings.StringTable.GetString(691796), MsgBoxStyle.Information, LookupMessage(380))
                    End If
                End If
            End If
        Catch ex As Exception
            Me.TopMost = False
            InitializeModule()
            Me.TopMost = True
        End Try
    End Sub

    Private Sub CommandButton2_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub OnInfoLinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        MsgBox(LookupMessage(691842), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
    End Sub

    Private Sub UpdateActiveCellText(sender As Object, e As EventArgs)
        Try
            ' With no workbook open there is no active cell to read.
            If ExcelExport.AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                Exit Sub
            End If
            If IsNumeric(ExcelExport.AddinGlobals.ExcelApp.ActiveCell.Value) Then
                QNtext1.Text = CStr(ExcelExport.AddinGlobals.ExcelApp.ActiveCell.Value)
                CalculateButton_Click(sender, e)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ExecuteDefaultAction(sender As Object, e As EventArgs)
        AddinGlobals.ShowHelp(Me)
    End Sub

    Private Sub OnExitClicked(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub OnSelectionChangedUpdate(sender As Object, e As EventArgs)
        Try
            If ExcelExport.AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                Exit Sub
            End If
            If IsNumeric(ExcelExport.AddinGlobals.ExcelApp.ActiveCell.Value) Then
                GetNoteText1(Me).Text = CStr(ExcelExport.AddinGlobals.ExcelApp.ActiveCell.Value)
                OnComputeClick(sender, e)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ForwardEventIfEnabled(sender As Object, e As EventArgs)
        If _isLoaded Then
            Exit Sub
        End If
        OnComputeClick(sender, e)
    End Sub

    Private Sub OnEnterKeyPress(sender As Object, e As KeyPressEventArgs)
        ' Enter starts the calculation.
        If e.KeyChar = ChrW(Keys.Enter) Then
            OnComputeClick(sender, e)
        End If
    End Sub

End Class

End Namespace
