' Builds a display text from a number typed into TextBox1 and runs a digit-based operation over
' Excel ranges. ProcessWorkbook removes two resource strings from the input, scales the value by
' the checked radio options and an optional factor, then writes it with a suffix to the control
' from GetJG; the load, run, refresh and mode handlers all call it. HandleApplyClick gathers
' ranges from the selection, the active sheet or every worksheet, passes each to
' CollectUniqueValues, and sums the returned counts for a final message. Both paths share
' isUpdating, which suppresses the recalculation.
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class CellTextForm
        Inherits Form

        ''' <summary>
        ''' While True, ProcessWorkbook and HandleModeChanged return at once and HandleFormLoad
        ''' skips enabling the control from GetValueRadio; nothing in this file sets it.
        ''' </summary>
        Private isUpdating As Boolean
        Public WithEvents InputTextBox As TextBox
        Public WithEvents RowOptionRadio As RadioButton
        Public WithEvents ColumnOptionRadio As RadioButton
        Public WithEvents ValueOptionRadio As RadioButton
        Friend WithEvents TextBox1 As TextBox
        Public WithEvents ActiveWorkbookRadio As RadioButton
        Public WithEvents AllWorkbooksRadio As RadioButton
        Public WithEvents SelectedWorkbooksRadio As RadioButton

        Private Sub ProcessWorkbook()
            Dim value As Decimal
            Dim formatText As String
            Dim factorText As String
            Dim places As Integer
            Try
                If isUpdating Then Exit Sub
                Dim text As String = Trim(TextBox1.Text)
                text = Replace(text, ResourceStrings.StringTable.GetString(12048), "")
                text = Replace(text, ResourceStrings.StringTable.GetString(56154), "")
                value = 0
                ' Non-numeric input leaves value at 0, and a zero value skips all scaling, so the
                ' output is just 0 plus the suffix.
                If IsNumeric(text) Then
                    value = CDec(Val(text))
                End If
                ' The scaling checks are independent, so each checked option divides in turn; for
                ' example, 50000 with only RowOptionRadio checked becomes 5, and 100000000 with
                ' only ValueOptionRadio checked becomes 1.
                If value <> 0 Then
                    If ColumnOptionRadio.Checked Then
                        value = value / 1000
                    End If
                    If RowOptionRadio.Checked Then
                        value = value / 10000
                    End If
                    If ValueOptionRadio.Checked Then
                        value = value / 10000 / 10000
                    End If
                    ' The factor is applied after the divisions and is ignored when InputTextBox
                    ' does not hold a number.
                    If CombineRadio.Checked Then
                        factorText = InputTextBox.Text
                        If IsNumeric(factorText) Then
                            value = CDec(value * Val(factorText))
                        End If
                    End If
                End If
                text = CStr(value)
                formatText = ""
                ' In this mode the suffix length follows the value text: its length minus the
                ' 1-based position of entry 16858. A 5-character text with a match at position 2
                ' gives 3 copies of entry 21820. With no match the suffix stays empty.
                If Combo1.Text = ResourceStrings.StringTable.GetString(248560) Then
                    If text.Contains(ResourceStrings.StringTable.GetString(16858)) Then
                        Dim decimalCount As Integer = Len(text) - InStr(text, ResourceStrings.StringTable.GetString(16858), CompareMethod.Binary)
                        formatText = ResourceStrings.StringTable.GetString(16858) & StrDup(decimalCount, ResourceStrings.StringTable.GetString(21820))
                    End If
                Else
                    ' Otherwise the count comes from the combo returned by GetSheetCombo; zero,
                    ' negative or non-numeric text gives an empty suffix.
                    places = CInt(Val(GetSheetCombo(Me).Text))
                    If places > 0 Then
                        formatText = ResourceStrings.StringTable.GetString(16858) & StrDup(places, ResourceStrings.StringTable.GetString(21820))
                    End If
                End If
                ' Any exception above is swallowed, so a failure leaves the target text as it was.
                GetJG(Me).Text = value & (CStr(ResolveString(86008)) & formatText)
            Catch ex As Exception
            End Try
        End Sub

        Private Sub HandleRunClick(sender As Object, e As EventArgs)
            ProcessWorkbook()
        End Sub

        Private Sub HandleFormLoad(sender As Object, e As EventArgs)
            If Not isUpdating Then
                GetValueRadio(Me).Enabled = True
            End If
            ProcessWorkbook()
        End Sub

        Private Sub HandleRefreshClick(sender As Object, e As EventArgs)
            ProcessWorkbook()
        End Sub

        Private Sub HandleModeChanged(sender As Object, e As EventArgs)
            If isUpdating Then Exit Sub
            ' chkSSWR is usable only when the suffix count comes from the sheet combo rather than
            ' from the value's own digits.
            If Combo1.Text <> ResourceStrings.StringTable.GetString(248560) Then
                chkSSWR.Enabled = True
            Else
                chkSSWR.Enabled = False
            End If
            ProcessWorkbook()
        End Sub

        Private Sub HandleCancelClick(sender As Object, e As EventArgs)
            Me.Close()
        End Sub

        Private Sub HandleHelpClick(sender As Object, e As EventArgs)
            ExcelExport.AddinGlobals.ShowHelp(Me)
        End Sub

        Private Sub HandleApplyClick(sender As Object, e As EventArgs)
            Dim sheet As Excel.Worksheet
            Dim message As String
            Dim visibleOnly As Boolean
            Dim digits As Integer
            Dim count As Integer
            Dim rng As Excel.Range
            Try
                ' With no open workbook the click does nothing and the form stays open.
                If GetWorkbookCount(ExcelExport.AddinGlobals.ExcelApp.Workbooks) = 0 Then
                    Exit Sub
                End If
                sheet = CType(ExcelExport.AddinGlobals.ExcelApp.ActiveSheet, Excel.Worksheet)
                rng = Nothing
                message = ""
                visibleOnly = GetWorkbookRadio2(Me).Checked
                ' CInt throws on non-numeric text. The Catch then calls ReportError and the dialog
                ' stays open.
                digits = CInt(WB_XSW.Text)
                count = 0

                ' The three scope radios are tested separately: message keeps the text of the last
                ' checked one, and count adds up across all of them.
                If ActiveWorkbookRadio.Checked Then
                    message = ResourceStrings.StringTable.GetString(681256)
                    ' A protected active sheet stops the operation with a message before any range
                    ' is prepared or changed.
                    If IsSheetProtected(sheet) Then
                        MsgBox(ResourceStrings.StringTable.GetString(681062), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        Exit Sub
                    End If
                    rng = Validation.ExcelHelper.GetSelectedRange(True)
                    If rng IsNot Nothing Then
                        ' Each range goes through PrepareRange before CollectUniqueValues, which
                        ' returns the number added to count.
                        SheetExport.ExcelSheetExporter.PrepareRange(rng, 0)
                        count = count + CollectUniqueValues(rng, visibleOnly, digits)
                    End If
                End If

                If AllWorkbooksRadio.Checked Then
                    message = CStr(ResolveString(16058))
                    If IsSheetProtected(sheet) Then
                        MsgBox(ResolveString(681062), MsgBoxStyle.Information, ResolveString(380))
                        Exit Sub
                    End If
                    rng = Validation.ExcelHelper.GetUsedCellRange(sheet, True)
                    If rng IsNot Nothing Then
                        SheetExport.ExcelSheetExporter.PrepareRange(rng, 0)
                        count = count + CollectUniqueValues(rng, visibleOnly, digits)
                    End If
                End If

                If SelectedWorkbooksRadio.Checked Then
                    message = ResourceStrings.StringTable.GetString(39024)
                    ' Worksheets is enumerated from the application, and the loop reuses the sheet
                    ' variable. If a protected sheet is found, the loop stops with its name shown;
                    ' sheets already processed keep their changes and the form stays open.
                    SheetExport.ExcelSheetExporter.PrepareWorkbook(ExcelExport.AddinGlobals.ExcelApp.ActiveWorkbook, 1)
                    For Each sheet In ExcelExport.AddinGlobals.ExcelApp.Worksheets
                        If sheet.ProtectContents Then
                            MsgBox(ResourceStrings.StringTable.GetString(172402) & sheet.Name & ResourceStrings.StringTable.GetString(681272), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                            Exit Sub
                        End If
                        rng = Validation.ExcelHelper.GetUsedCellRange(sheet, True)
                        count = count + CollectUniqueValues(rng, visibleOnly, digits)
                    Next
                End If

                ' The form closes before the action is logged and the summary is shown. A zero
                ' count uses a different message order that leaves out entry 681338.
                Me.Close()
                SheetExport.ExcelSheetExporter.LogAction(ResourceStrings.StringTable.GetString(681194))
                If count <> 0 Then
                    MsgBox(ResourceStrings.StringTable.GetString(681338) & message & count, MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                Else
                    MsgBox(message & CStr(ResolveString(681304)) & count, MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                End If
            Catch ex As Exception
                AddinGlobals.ReportError()
            End Try
        End Sub

    End Class
End Namespace
