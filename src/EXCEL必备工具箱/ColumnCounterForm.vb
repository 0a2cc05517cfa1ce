' Fills the form's filter controls when it loads, using the active worksheet and settings stored
' in the workbook. Defaults are set first: column lists, first entries of the drop-downs, and the
' active cell's column and value. After that, the workbook's custom document properties are
' scanned. Each property name is a resource string followed by the sheet name, so every sheet
' keeps its own saved values, and any match overrides the earlier default. The optional second and
' third condition groups are then enabled from the restored check boxes, and the initializing flag
' is cleared.
Imports Microsoft.Office.Core
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Public Class ColumnCounterForm
    Inherits Form

    Private Sub PopulateFromDocumentProperties(sender As Object, e As EventArgs)
        Try
            ' The form's position comes from the shared add-in helper rather than the designer
            ' default.
            Me.Location = ExcelExport.AddinGlobals.GetFormLocation(Me)
            ' Adds a blank workbook when none is open, so the ActiveSheet and ActiveCell reads
            ' below have something to return.
            If ExcelExport.AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                ExcelExport.AddinGlobals.ExcelApp.Workbooks.Add()
            End If
            Dim sheet As Excel.Worksheet = ExcelExport.AddinGlobals.ExcelApp.ActiveSheet

            ' Splits the comma-separated text from GetLastColumnLetter into column entries. The
            ' same array fills all three column boxes, so they offer identical choices.
            Dim columnLetters As String() = Validation.ExcelHelper.GetLastColumnLetter(True).Split(New Char() {","c})
            cCOL1.Items.AddRange(columnLetters)
            cCOL1.SelectedIndex = 0
            cCOL1.IntegralHeight = False
            cCOL1.MaxDropDownItems = 12
            cCOL2.Items.AddRange(columnLetters)
            cCOL2.SelectedIndex = 0
            cCOL2.IntegralHeight = False
            cCOL2.MaxDropDownItems = 12
            cCOL3.Items.AddRange(columnLetters)
            cCOL3.SelectedIndex = 0
            cCOL3.IntegralHeight = False
            cCOL3.MaxDropDownItems = 12
            comTJ1.SelectedIndex = 0
            comTJ2.SelectedIndex = 0
            comTJ3.SelectedIndex = 0
            comAndOR2.SelectedIndex = 0
            comAndOR3.SelectedIndex = 0

            Dim activeCell As Excel.Range = ExcelExport.AddinGlobals.ExcelApp.ActiveCell
            ' A cell in column C gives an EntireColumn address of "C:C" without dollar signs, and
            ' splitting on ":" keeps "C". The Contains checks below then preselect that column
            ' only when it is among the listed entries.
            Dim cellColumn As String = CStr(activeCell.EntireColumn.Address(False, False)).Split(New Char() {":"c})(0)
            If cCOL1.Items.Contains(cellColumn) Then
                cCOL1.Text = cellColumn
            End If
            If cCOL2.Items.Contains(cellColumn) Then
                cCOL2.Text = cellColumn
            End If
            If cCOL3.Items.Contains(cellColumn) Then
                cCOL3.Text = cellColumn
            End If
            ' Seeds the first condition's text from the active cell's value; a saved value found
            ' later replaces it.
            tNR1.Text = CStr(activeCell.Value)

            ' Each loop below walks the whole property collection and stops at the first exact
            ' name match. When nothing matches, the control keeps whatever was set above.
            For Each prop As DocumentProperty In ExcelExport.AddinGlobals.ExcelApp.ActiveWorkbook.CustomDocumentProperties
                If prop.Name = ResourceStrings.StringTable.GetString(123238) & sheet.Name Then
                    tPZ.Text = CStr(prop.Value)
                    Exit For
                End If
            Next

            For Each prop As DocumentProperty In ExcelExport.AddinGlobals.ExcelApp.ActiveWorkbook.CustomDocumentProperties
                If prop.Name = ResourceStrings.StringTable.GetString(123264) & sheet.Name Then
                    ' Val reads the leading numeric part of the stored value, for example "12abc"
                    ' gives 12 and non-numeric text gives 0, before converting it to Decimal for
                    ' the numeric box.
                    nKSH.Value = CDec(Val(prop.Value))
                    Exit For
                End If
            Next

            For Each prop As DocumentProperty In ExcelExport.AddinGlobals.ExcelApp.ActiveWorkbook.CustomDocumentProperties
                If prop.Name = CStr(GetResourceString(123292)) & sheet.Name Then
                    ' An empty stored value checks this box and any other value clears it. The
                    ' next loop uses the opposite mapping, where empty means unchecked.
                    If prop.Value = "" Then
                        cHLDXX.Checked = True
                    Else
                        cHLDXX.Checked = False
                    End If
                    Exit For
                End If
            Next

            For Each prop As DocumentProperty In ExcelExport.AddinGlobals.ExcelApp.ActiveWorkbook.CustomDocumentProperties
                If prop.Name = ResourceStrings.StringTable.GetString(123320) & sheet.Name Then
                    If prop.Value = "" Then
                        chkSCXB.Checked = False
                    Else
                        chkSCXB.Checked = True
                    End If
                    Exit For
                End If
            Next

            For Each prop As DocumentProperty In ExcelExport.AddinGlobals.ExcelApp.ActiveWorkbook.CustomDocumentProperties
                If prop.Name = ResourceStrings.StringTable.GetString(123354) & sheet.Name Then
                    ' A saved column for the first condition takes precedence over the active
                    ' cell's column chosen earlier.
                    cCOL1.Text = CStr(prop.Value)
                    Exit For
                End If
            Next

            For Each prop As DocumentProperty In ExcelExport.AddinGlobals.ExcelApp.ActiveWorkbook.CustomDocumentProperties
                If prop.Name = CStr(GetResourceString(123382)) & sheet.Name Then
                    ' The condition type is stored as a list index, so Val("2") selects the third
                    ' entry; text that does not parse gives index 0.
                    comTJ1.SelectedIndex = CInt(Val(prop.Value))
                    Exit For
                End If
            Next

            For Each prop As DocumentProperty In ExcelExport.AddinGlobals.ExcelApp.ActiveWorkbook.CustomDocumentProperties
                If prop.Name = ResourceStrings.StringTable.GetString(123412) & sheet.Name Then
                    ' A saved first-condition value replaces the active cell's value placed in
                    ' tNR1.
                    tNR1.Text = CStr(prop.Value)
                    Exit For
                End If
            Next

            For Each prop As DocumentProperty In ExcelExport.AddinGlobals.ExcelApp.ActiveWorkbook.CustomDocumentProperties
                If prop.Name = ResourceStrings.StringTable.GetString(123438) & sheet.Name Then
                    ' The box is checked only when the stored value equals resource string 10170
                    ' exactly; any other value unchecks it.
                    If prop.Value = GetResourceString(10170) Then
                        cUseTJ2.Checked = True
                    Else
                        cUseTJ2.Checked = False
                    End If
                    Exit For
                End If
            Next

            For Each prop As DocumentProperty In ExcelExport.AddinGlobals.ExcelApp.ActiveWorkbook.CustomDocumentProperties
                If prop.Name = ResourceStrings.StringTable.GetString(123470) & sheet.Name Then
                    ' The and/or choice is restored by its text rather than by index, unlike the
                    ' condition type boxes.
                    comAndOR2.Text = CStr(prop.Value)
                    Exit For
                End If
            Next

            For Each prop As DocumentProperty In ExcelExport.AddinGlobals.ExcelApp.ActiveWorkbook.CustomDocumentProperties
                If prop.Name = CStr(GetResourceString(123506)) & sheet.Name Then
                    cCOL2.Text = CStr(prop.Value)
                    Exit For
                End If
            Next

            For Each prop As DocumentProperty In ExcelExport.AddinGlobals.ExcelApp.ActiveWorkbook.CustomDocumentProperties
                If prop.Name = ResourceStrings.StringTable.GetString(123534) & sheet.Name Then
                    ' As with the first condition, Val turns the stored text into the list
                    ' position for the second condition type.
                    comTJ2.SelectedIndex = CInt(Val(prop.Value))
                    Exit For
                End If
            Next

            For Each prop As DocumentProperty In ExcelExport.AddinGlobals.ExcelApp.ActiveWorkbook.CustomDocumentProperties
                If prop.Name = CStr(GetResourceString(123564)) & sheet.Name Then
                    tNR2.Text = CStr(prop.Value)
                    Exit For
                End If
            Next

            For Each prop As DocumentProperty In ExcelExport.AddinGlobals.ExcelApp.ActiveWorkbook.CustomDocumentProperties
                If prop.Name = ResourceStrings.StringTable.GetString(123590) & sheet.Name Then
                    ' Uses the same rule as the second-condition flag: only an exact match with
                    ' resource string 10170 checks the box.
                    If prop.Value = GetResourceString(10170) Then
                        cUseTJ3.Checked = True
                    Else
                        cUseTJ3.Checked = False
                    End If
                    Exit For
                End If
            Next

            For Each prop As DocumentProperty In ExcelExport.AddinGlobals.ExcelApp.ActiveWorkbook.CustomDocumentProperties
                If prop.Name = CStr(GetResourceString(123622)) & sheet.Name Then
                    comAndOR3.Text = CStr(prop.Value)
                    Exit For
                End If
            Next

            For Each prop As DocumentProperty In ExcelExport.AddinGlobals.ExcelApp.ActiveWorkbook.CustomDocumentProperties
                If prop.Name = ResourceStrings.StringTable.GetString(123658) & sheet.Name Then
                    cCOL3.Text = CStr(prop.Value)
                    Exit For
                End If
            Next

            For Each prop As DocumentProperty In ExcelExport.AddinGlobals.ExcelApp.ActiveWorkbook.CustomDocumentProperties
                If prop.Name = CStr(GetResourceString(123686)) & sheet.Name Then
                    ' Restores the third condition type by list position, using the same Val
                    ' conversion as the first two.
                    comTJ3.SelectedIndex = CInt(Val(prop.Value))
                    Exit For
                End If
            Next

            For Each prop As DocumentProperty In ExcelExport.AddinGlobals.ExcelApp.ActiveWorkbook.CustomDocumentProperties
                If prop.Name = CStr(GetResourceString(123716)) & sheet.Name Then
                    tNR3.Text = CStr(prop.Value)
                    Exit For
                End If
            Next

            ' Groups are enabled here but never disabled, so an unchecked box leaves the group in
            ' the state it already had.
            If cUseTJ2.Checked Then
                grpTJ2.Enabled = True
            End If
            If cUseTJ3.Checked Then
                grpTJ3.Enabled = True
            End If
            ' This is reached only if every step above succeeded. An exception jumps to the Catch
            ' and leaves the flag unchanged.
            _isInitializing = False
        Catch ex As Exception
            ' Any failure, such as a missing active cell or a bad conversion, skips all remaining
            ' steps and hands recovery to the shared RestoreExcelState routine.
            AddinGlobals.RestoreExcelState()
        End Try
    End Sub
End Class
End Namespace
