Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class RoundingForm
        Inherits System.Windows.Forms.Form

        Private Sub ApplyFormulasToSelection(sender As Object, e As EventArgs)
            Dim stepText As String
            Dim stepValue As Decimal
            Dim cellValue As Object
            Dim formulaText As String
            Dim app As Excel.Application
            Dim cellCount As Long
            Dim savedCalculation As Integer
            Dim doneAddresses As List(Of String)
            Dim target As Excel.Range
            Dim useOffset As Boolean
            Dim workRange As Excel.Range
            Dim roundDown As Boolean
            Dim cellAddress As String
            Dim targetAddress As String
            Try
                If ExcelExport.AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                    MsgBox(ResourceStrings.StringTable.GetString(127320), MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If
                stepText = Trim(SourceTextBox.Text)
                If IsNumeric(stepText) Then
                    ' The step text goes into formulas, while the parsed value is used for
                    ' constants.
                    stepValue = Val(stepText)
                Else
                    MsgBox(ResourceStrings.StringTable.GetString(127720), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    SourceTextBox.Focus()
                    Exit Sub
                End If
                cellValue = Nothing
                formulaText = ""
                app = ExcelExport.AddinGlobals.ExcelApp
                If TypeName(app.Selection) <> ResourceStrings.StringTable.GetString(8906) Then
                    MsgBox(ResourceStrings.StringTable.GetString(127366), MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If
                workRange = Validation.ExcelHelper.LimitToUsedRange(CType(app.Selection, Excel.Range), 7)
                If workRange Is Nothing Then
                    MsgBox(ResourceStrings.StringTable.GetString(127390), MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If
                cellCount = Validation.ExcelHelper.CountCells(workRange)
                ' Over 10,000 cells the user must confirm, and answering No leaves the sheet
                ' untouched.
                If cellCount > 10000 Then
                    If MsgBox(ResourceStrings.StringTable.GetString(127412) & cellCount, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, ResourceStrings.StringTable.GetString(380)) = MsgBoxResult.No Then
                        Exit Sub
                    End If
                End If
                ' Calculation stays manual during the writes so that each write does not trigger a
                ' recalculation, and the saved mode is put back after the loop.
                savedCalculation = CInt(ExcelExport.AddinGlobals.ExcelApp.Calculation)
                ExcelExport.AddinGlobals.ExcelApp.Calculation = Excel.XlCalculation.xlCalculationManual
                app.ScreenUpdating = False
                ' The backup is taken before the first write so that undo covers every cell in the
                ' range.
                SheetExport.ExcelSheetExporter.BackupForUndo(workRange, 0)
                doneAddresses = New List(Of String)
                target = Nothing
                useOffset = TS_FS2.Checked
                roundDown = ToolbarXxTwoRadio.Checked
                For Each cell As Excel.Range In workRange
                    ' Pumping messages lets the cancel button set the busy flag while the loop
                    ' runs.
                    Application.DoEvents()
                    If _isBusy Then
                        ExcelExport.AddinGlobals.ExcelApp.Cursor = Excel.XlMousePointer.xlDefault
                        ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                        ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
                        ExcelExport.AddinGlobals.ExcelApp.AskToUpdateLinks = True
                        ExcelExport.AddinGlobals.ExcelApp.Calculation = CType(savedCalculation, Excel.XlCalculation)
                        Exit Sub
                    End If
                    cellValue = cell.Value
                    formulaText = CStr(cell.Formula)
                    If Not IsNumeric(cellValue) Then Continue For
                    If IsExcludedValue(cellValue) Then Continue For
                    target = cell
                    If useOffset Then
                        target = cell.Offset(0, 1)
                        cellAddress = cell.Address(False, False, Excel.XlReferenceStyle.xlA1)
                        targetAddress = target.Address(False, False, Excel.XlReferenceStyle.xlA1)
                        ' A cell that already received a result as an earlier cell's right
                        ' neighbour is skipped, so that result is not rounded a second time when
                        ' the selection spans both columns.
                        If doneAddresses.Contains(cellAddress) Then Continue For
                        ' The target address is recorded, not the source address, because only
                        ' written cells must be protected from a later pass.
                        doneAddresses.Add(targetAddress)
                    End If
                    If Strings.Left(formulaText, 1) <> ResourceStrings.StringTable.GetString(43628) Then
                        ' Constant cells get the computed number, for example 17 with step 5 gives
                        ' 15 rounding down and 20 rounding up.
                        target.Formula = RoundToMultiple(CDec(cellValue), stepValue, roundDown)
                    End If
                    ' Formula cells keep their expression by wrapping it in the rounding formula
                    ' with the step as typed, so the cell still recalculates from its inputs.
                    If Strings.Left(formulaText, 1) = ResourceStrings.StringTable.GetString(43628) Then
                        ' The leading marker is dropped so the existing expression can be nested
                        ' as the first argument.
                        formulaText = Strings.Right(formulaText, Len(formulaText) - 1)
                        If roundDown Then
                            target.Formula = ResourceStrings.StringTable.GetString(127760) & formulaText & ResourceStrings.StringTable.GetString(12048) & stepText & ResourceStrings.StringTable.GetString(7412)
                        Else
                            target.Formula = ResourceStrings.StringTable.GetString(127778) & formulaText & ResourceStrings.StringTable.GetString(12048) & stepText & ResourceStrings.StringTable.GetString(7412)
                        End If
                    End If
                Next
                app.Calculation = CType(savedCalculation, Excel.XlCalculation)
                app.ScreenUpdating = True
                app = Nothing
                SheetExport.ExcelSheetExporter.SetUndoCaption(ResourceStrings.StringTable.GetString(127682))
                MsgBox(ResourceStrings.StringTable.GetString(127702), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
            Catch ex As Exception
                ExcelExport.AddinGlobals.ReportError()
            End Try
        End Sub

        ''' <summary>
        ''' Any exception from the worksheet function is passed on to the caller, so that cell
        ''' is not written.
        ''' </summary>
        Private Function RoundToMultiple(value As Decimal, multiple As Decimal, roundDown As Boolean) As Decimal
            Dim result As Decimal
            result = 0
            Try
                Dim app As Excel.Application = ExcelExport.AddinGlobals.ExcelApp
                If roundDown Then
                    result = app.WorksheetFunction.Floor(value, multiple)
                Else
                    result = app.WorksheetFunction.Ceiling(value, multiple)
                End If
                app = Nothing
            Catch ex As Exception
                Throw
            End Try
            Return result
        End Function

        Private Sub OnResetClicked(sender As Object, e As EventArgs)
            ResetInputs()
        End Sub

        Private Sub OnParameterHelpClicked(sender As Object, e As EventArgs)
            ' This does nothing while the form is still initialising, so loading controls does not
            ' save the setting.
            If _isInitialized Then Exit Sub
            ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(127240), CStr(IIf(ConfirmCheckBox.Checked, "", ResourceStrings.StringTable.GetString(2462))))
            参数()
        End Sub
    End Class
End Namespace
