Imports Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Public Class RoundingForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rounds each numeric cell of the selection, either by writing a rounded constant or by
    ''' wrapping its existing formula, in place or in the next column.
    ''' </summary>
    Private Sub ApplyFormulas_Click(sender As Object, e As EventArgs)
        Dim targetAddress As String

        Try

            If GetWorkbookCount(ExcelExport.AddinGlobals.ExcelApp.Workbooks) = 0 Then
                MsgBox(ResourceStrings.StringTable.GetString(127320), MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(380))
                Exit Sub
            End If

            Dim cellValue As Object = Nothing
            Dim formulaText As String = ""
            Dim setFormat As Boolean = ConfirmCheckBox.Checked
            Dim app As Microsoft.Office.Interop.Excel.Application = ExcelExport.AddinGlobals.ExcelApp

            ' Only proceeds when the selection's type name matches the expected one, so the cast
            ' to Range below does not run for other selections.
            If TypeName(app.Selection) <> ResourceStrings.StringTable.GetString(8906) Then
                MsgBox(ResourceStrings.StringTable.GetString(127366), MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(380))
                Exit Sub
            End If

            ' Trims the selection to the used area; Nothing means there is nothing to process.
            Dim dataRange As Range = Validation.ExcelHelper.TrimToUsedRange(CType(app.Selection, Range), 7)
            If dataRange Is Nothing Then
                MsgBox(ResourceStrings.StringTable.GetString(127390), MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(380))
                Exit Sub
            End If

            Dim dataCount As Long = Validation.ExcelHelper.CountCells(dataRange)

            ' Selections over 10,000 cells need confirmation; answering No exits before any Excel
            ' state or cell is changed.
            If dataCount > 10000 Then
                If MsgBox(String.Format(ResourceStrings.StringTable.GetString(127412), dataCount), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, ResourceStrings.StringTable.GetString(380)) = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If

            ' The calculation mode is saved first so it can be restored after the loop; manual
            ' calculation and no screen updates keep large loops from recalculating on every
            ' write.
            Dim calcMode As Integer = CInt(ExcelExport.AddinGlobals.ExcelApp.Calculation)
            ExcelExport.AddinGlobals.ExcelApp.Calculation = XlCalculation.xlCalculationManual
            app.ScreenUpdating = False
            ' The backup must run before the loop, since the loop overwrites values and formulas.
            SheetExport.ExcelSheetExporter.BackupRange(dataRange, 0)

            Dim dataList As New List(Of String)
            Dim targetCell As Range = Nothing
            Dim isSpecialMode As Boolean = RadioButton7.Checked

            For Each cell As Range In dataRange
                ' Lets the form process clicks so a cancel can set _isBusy while the loop runs.
                System.Windows.Forms.Application.DoEvents()
                If _isBusy Then
                    ExcelExport.AddinGlobals.ExcelApp.Cursor = XlMousePointer.xlDefault
                    ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                    ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
                    ExcelExport.AddinGlobals.ExcelApp.AskToUpdateLinks = True
                    ExcelExport.AddinGlobals.ExcelApp.Calculation = CType(calcMode, XlCalculation)
                    Exit Sub
                End If

                cellValue = cell.Value
                formulaText = CStr(cell.Formula)

                ' Only numeric, non-excluded values are touched; text and blanks are left as they
                ' are.
                If IsNumeric(cellValue) AndAlso Not Validation.ExcelHelper.IsExcluded(cellValue) Then
                    targetCell = cell
                    ' In this mode results go one column to the right. dataList keeps the written
                    ' target addresses, and a source cell already written as a target is skipped.
                    ' Example: with A1:B1 selected, A1 writes into B1, so B1 is not processed
                    ' again.
                    If isSpecialMode Then
                        targetCell = cell.Offset(0, 1)
                        Dim cellAddress As String = cell.Address(False, False, XlReferenceStyle.xlA1)
                        targetAddress = targetCell.Address(False, False, XlReferenceStyle.xlA1)
                        If dataList.Contains(cellAddress) Then Continue For
                        dataList.Add(targetAddress)
                    End If

                    ' Plain values, or every cell in mode 2222, get the rounded constant, which
                    ' replaces any formula the cell had.
                    If _modeText = ResourceStrings.StringTable.GetString(2222) OrElse Strings.Left(formulaText, 1) <> ResourceStrings.StringTable.GetString(43628) Then
                        targetCell.Formula = RoundToDigits(CDec(cellValue))
                    End If

                    If _modeText <> ResourceStrings.StringTable.GetString(2222) AndAlso Strings.Left(formulaText, 1) = ResourceStrings.StringTable.GetString(43628) Then
                        ' Drops the formula's first character so the body can be nested inside the
                        ' wrapping call.
                        formulaText = Strings.Right(formulaText, Len(formulaText) - 1)

                        Select Case _secondaryText
                            Case ResourceStrings.StringTable.GetString(29512)
                                Select Case _modeText
                                    Case ResourceStrings.StringTable.GetString(2072)
                                        targetCell.Formula = ResourceStrings.StringTable.GetString(127486) & formulaText & ResourceStrings.StringTable.GetString(12048) & _decimalPlaces & ResourceStrings.StringTable.GetString(7412)
                                    Case ResourceStrings.StringTable.GetString(39422)
                                        targetCell.Formula = ResourceStrings.StringTable.GetString(127504) & formulaText & ResourceStrings.StringTable.GetString(12048) & _decimalPlaces & ResourceStrings.StringTable.GetString(7412)
                                    Case ResourceStrings.StringTable.GetString(2244)
                                        targetCell.Formula = ResourceStrings.StringTable.GetString(127526) & formulaText & ResourceStrings.StringTable.GetString(12048) & _decimalPlaces & ResourceStrings.StringTable.GetString(7412)
                                    Case ResourceStrings.StringTable.GetString(2262)
                                        targetCell.Formula = ResourceStrings.StringTable.GetString(127544) & formulaText & ResourceStrings.StringTable.GetString(127558)
                                End Select
                            Case ResourceStrings.StringTable.GetString(29502)
                                Select Case _modeText
                                    Case ResourceStrings.StringTable.GetString(2072)
                                        ' This branch passes the digit count negated; 2 is written
                                        ' as -2.
                                        targetCell.Formula = ResourceStrings.StringTable.GetString(127486) & formulaText & ResourceStrings.StringTable.GetString(12048) & -_decimalPlaces & ResourceStrings.StringTable.GetString(7412)
                                    Case ResourceStrings.StringTable.GetString(39422)
                                        targetCell.Formula = ResourceStrings.StringTable.GetString(127504) & formulaText & ResourceStrings.StringTable.GetString(12048) & -_decimalPlaces & ResourceStrings.StringTable.GetString(7412)
                                    Case ResourceStrings.StringTable.GetString(2244)
                                        targetCell.Formula = ResourceStrings.StringTable.GetString(127526) & formulaText & ResourceStrings.StringTable.GetString(12048) & -_decimalPlaces & ResourceStrings.StringTable.GetString(7412)
                                End Select
                            Case ResourceStrings.StringTable.GetString(29466)
                                Select Case _modeText
                                    Case ResourceStrings.StringTable.GetString(2072)
                                        ' These variants insert the formula body twice around the
                                        ' digit count.
                                        targetCell.Formula = ResourceStrings.StringTable.GetString(127572) & formulaText & ResourceStrings.StringTable.GetString(12048) & _decimalPlaces & ResourceStrings.StringTable.GetString(127590) & formulaText & ResourceStrings.StringTable.GetString(127624)
                                    Case ResourceStrings.StringTable.GetString(39422)
                                        targetCell.Formula = ResourceStrings.StringTable.GetString(127636) & formulaText & ResourceStrings.StringTable.GetString(12048) & _decimalPlaces & ResourceStrings.StringTable.GetString(127590) & formulaText & ResourceStrings.StringTable.GetString(127624)
                                    Case ResourceStrings.StringTable.GetString(2244)
                                        targetCell.Formula = ResourceStrings.StringTable.GetString(127526) & formulaText & ResourceStrings.StringTable.GetString(12048) & _decimalPlaces & ResourceStrings.StringTable.GetString(127590) & formulaText & ResourceStrings.StringTable.GetString(127624)
                                End Select
                        End Select
                    End If

                    If setFormat Then
                        ' With a positive digit count, the format ends in that many zeros; 3
                        ' digits append "000".
                        If _secondaryText = ResourceStrings.StringTable.GetString(29512) AndAlso _decimalPlaces > 0 Then
                            formulaText = New String("0"c, _decimalPlaces)
                            targetCell.NumberFormatLocal = ResourceStrings.StringTable.GetString(127658) & formulaText
                        Else
                            targetCell.NumberFormatLocal = ResourceStrings.StringTable.GetString(86008)
                        End If
                    Else
                        If _secondaryText = ResourceStrings.StringTable.GetString(29512) AndAlso _decimalPlaces > 0 Then
                            formulaText = New String("0"c, _decimalPlaces)
                            targetCell.NumberFormatLocal = ResourceStrings.StringTable.GetString(127674) & formulaText
                        End If
                    End If
                End If
            Next

            ' Restores the calculation mode saved before the loop.
            app.Calculation = CType(calcMode, XlCalculation)
            app.ScreenUpdating = True
            app = Nothing
            SheetExport.ExcelSheetExporter.RecordFeatureUse(ResourceStrings.StringTable.GetString(127682))
            MsgBox(ResourceStrings.StringTable.GetString(127702), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))

        Catch ex As Exception
            ' On any error the workbook state is reset and the error message is shown.
            ResetWorkbookState()
        End Try
    End Sub
End Class
End Namespace
