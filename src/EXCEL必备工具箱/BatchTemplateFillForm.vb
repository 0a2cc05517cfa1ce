Imports Microsoft.Office.Interop

Namespace EXCEL必备工具箱
    Partial Public Class BatchTemplateFillForm
        Inherits System.Windows.Forms.Form

        Private Sub RunButtonClick(sender As Object, e As EventArgs)
            Try
                ' Checked before prompting, so nothing is picked once the count reaches the set
                ' limit.
                If ListBox1.Items.Count >= NumericUpDown1.Value Then
                    MsgBox("行数已达上限", vbInformation, "提示")
                    Exit Sub
                End If

                Dim inputValue As Object = Nothing
                Dim address As String = ""
                Dim cell As Excel.Range = Nothing
                Dim sheet As Excel.Worksheet
                Dim lastColumn As Integer
                Dim column As Integer

                MethodCaller.ApplyAction(Me, MethodCaller.Hide)
                inputValue = AppContext.ErrorReporter.ExcelApp.InputBox("请选择要引用的单元格，如果是其他表格，请在设置好单元格后再点击其它表，然后再次调用我", "提示", address, Type:=8)
                ' Anything other than the expected range result, such as a cancelled box, restores
                ' the form and leaves.
                If TextConverter.ToText(inputValue, TextConverter.TypeNameOp) <> StringResources.StringResources.GetString(8906) Then
                    MethodCaller.ApplyAction(Me, MethodCaller.Show)
                    Exit Sub
                End If

                cell = CType(inputValue, Excel.Range)
                ' Only the top-left cell of a multi-cell pick is used.
                cell = cell.Cells(1)
                sheet = cell.Parent
                If CType(AppContext.ErrorReporter.ExcelApp.ActiveSheet, Excel.Worksheet).Name <> sheet.Name Then
                    ActivateWorksheet(sheet)
                End If

                address = cell.Address(False, False)
                ' A duplicate address is not added again, but its format is still copied and the
                ' list refreshed.
                If Not ListBox1.Items.Contains(address) Then
                    ListItemAdder.AddItem(GetListBoxItems(ListBox1), address, ListItemAdder.Add)
                End If

                ' Errors while copying the format are swallowed so the list still updates.
                Try
                    Dim workbook As Excel.Workbook = AppContext.ErrorReporter.ExcelApp.ActiveWorkbook
                    If SheetNameHelper.ExcelHelper.SheetExists(workbook, CStr(GetLabelTextId(49314))) Then
                        sheet = AppContext.ErrorReporter.ExcelApp.ActiveWorkbook.Worksheets(StringResources.StringResources.GetString(49314))
                        lastColumn = SheetNameHelper.ExcelHelper.GetLastColumn(sheet)
                        For column = 1 To lastColumn
                            If TextFunctions.GetMessageText(CStr(CallByName(sheet.Cells(1, column), StringResources.StringResources.GetString(44630), CallType.Get)), TextFunctions.Trimmed) = StringResources.StringResources.GetString(186622) Then
                                If CallByName(sheet.Cells(2, column), StringResources.StringResources.GetString(80872), CallType.Get) IsNot Nothing Then
                                    ' Every matching column overwrites the format, so the last
                                    ' match wins.
                                    cell.NumberFormatLocal = CallByName(sheet.Cells(2, column), CStr(GetLabelTextId(80872)), CallType.Get)
                                End If
                            End If
                        Next
                    End If
                Catch ex As Exception
                End Try

                UpdateList()
                MethodCaller.ApplyAction(Me, MethodCaller.Show)

            Catch ex As Exception
                ' Error 424 (Object required) restores the form but is not reported.
                If Err.Number <> 0 Then
                    MethodCaller.ApplyAction(Me, MethodCaller.Show)
                    If Err.Number <> 424 Then
                        AppContext.ErrorReporter.ReportError()
                    End If
                End If
            End Try
        End Sub

        Private Sub HelpLinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
            ShowHelp(False)
        End Sub

        ''' <summary>
        ''' True only when the address between the two markers resolves, on the cell's own sheet, to
        ''' target.
        ''' </summary>
        Private Function IsSheetReference(ByRef cell As Excel.Range, target As String) As Boolean

            Dim result As Boolean
            Dim formula As String
            Dim position As Integer

            Dim sheet As Excel.Worksheet '作用表

            result = False
            formula = CStr(cell.Formula)
            sheet = cell.Parent

            If formula = "" Then
                Return result
            End If

            formula = TextFunctions.Transform(formula, TextFunctions.Trimmed)
            position = InStr(formula, StringResources.StringResources.GetString(186776))
            ' Keeps the text after the first marker. With a 20-character formula, the marker found
            ' at 5 and 1 character long, this keeps the last 15 characters.
            formula = Strings.Right(formula, Len(formula) - position - Len(StringResources.StringResources.GetString(186776)) + 1)
            position = InStr(formula, StringResources.StringResources.GetString(12048))

            If position > 0 Then
                formula = Strings.Left(formula, position - 1)
                If IsRangeAddress(formula) Then
                    ' Relative form matches how addresses are stored in the list.
                    formula = sheet.Range(formula).Address(False, False)
                    If formula = target Then
                        result = True
                    End If
                End If
            End If

            Return result
        End Function
    End Class
End Namespace
