' Fills the blank-row form's controls from the active Excel sheet in an event handler. The start
' and end row boxes on each tab come from the current cell selection. If something other than a
' cell range is selected, only the end boxes are set, to the sheet's last used row. The column
' pickers are filled from a comma-separated list of column letters and preset to the selection's
' columns. The saved tab index is then restored, and any exception leads only to a call to
' AddinGlobals.RestoreExcelState.
Imports Microsoft.Office.Interop
Imports ExcelExport
Imports Validation
Namespace EXCEL必备工具箱
Partial Public Class BlankRowForm
    Inherits System.Windows.Forms.Form

    Private Sub LoadExcelData(ByVal sender As Object, ByVal args As System.EventArgs)
        Try
            Me.Icon = AddinGlobals.GetFormIcon(Me)
            Dim name As String = ""
            Dim app As Excel.Application = AddinGlobals.ExcelApp
            ' With no workbook open there is no sheet to read, so the controls keep their existing
            ' values.
            If app.Workbooks.Count = 0 Then
                _cachedState = False
                Exit Sub
            End If
            Dim ws As Excel.Worksheet = CType(app.ActiveSheet, Excel.Worksheet)
            ' This is the row number of the used range's last row, not a count: a used range of
            ' B3:D10 gives 10, not 8.
            Dim lastRow As Integer = CInt(ws.UsedRange.Rows(ws.UsedRange.Rows.Count).Row)
            ' Holds the sheet's total row count despite the field's name.
            _activeSheetIndex = CInt(app.ActiveSheet.Rows.Count)
            ' When shapes or charts are selected instead of cells, only the end boxes are set, to
            ' the last used row.
            If TypeName(app.Selection) <> "Range" Then
                JGH_nJS.Value = lastRow
                ZD_nJS.Value = lastRow
                FL_nJS.Text = CStr(lastRow)
                BC_nJS.Text = CStr(lastRow)
            Else
                JGH_nKS.Value = CDec(app.Selection(1).Row)
                ZD_nKS.Value = CDec(app.Selection(1).Row)
                FL_nKS.Value = CDec(app.Selection(1).Row)
                BC_nKS.Value = CDec(app.Selection(1).Row)
                JGH_nJS.Value = CDec(app.Selection.Row + app.Selection.Rows.Count - 1)
                ZD_nJS.Value = CDec(app.Selection.Row + app.Selection.Rows.Count - 1)
                FL_nJS.Value = CDec(app.Selection.Row + app.Selection.Rows.Count - 1)
                BC_nJS.Value = CDec(app.Selection.Row + app.Selection.Rows.Count - 1)
                BTH_JS.Value = CDec(ws.UsedRange.Rows.Count + ws.UsedRange.Rows(1).Row - 1)
                ' Keeps each end row strictly after its start row, so a one-row selection at row 5
                ' gives start 5 and end 6.
                If Not JGH_nJS.Value > JGH_nKS.Value Then
                    JGH_nJS.Value = JGH_nKS.Value + 1
                End If
                If Not ZD_nJS.Value > ZD_nKS.Value Then
                    ZD_nJS.Value = ZD_nKS.Value + 1
                End If
                If Not FL_nJS.Value > FL_nKS.Value Then
                    FL_nJS.Value = FL_nKS.Value + 1
                End If
                If Not BC_nJS.Value > BC_nKS.Value Then
                    BC_nJS.Text = CStr(BC_nKS.Value + 1)
                End If

                Dim xx() As String = ExcelHelper.GetLastColumnLetter(True).Split(","c)
                ZD_BZL.Items.AddRange(xx)
                FL_BZL.Items.AddRange(xx)
                BC_BZL.Items.AddRange(xx)
                BC_BZL2.Items.AddRange(xx)
                ' Takes the row-1 address in the selection's first column without $ signs, such as
                ' "C1". Dropping its last character leaves the column letters "C".
                name = CStr(app.Cells(1, app.Selection.Columns(1).Column).Address(False, False))
                name = Strings.Left(name, Len(name) - 1)
                ZD_BZL.Text = name
                FL_BZL.Text = name
                BC_BZL.Text = name
                KL_comKS.Items.AddRange(xx)
                KL_comJS.Items.AddRange(xx)

                Dim tr As Excel.Range
                Dim fl As Integer
                tr = CType(app.Selection, Excel.Range)
                tr = tr.Areas(1)
                fl = CInt(tr.Cells(1).Column)
                ' The combo index is the column number minus one, so column C (3) selects item 2.
                ' Columns past 255 leave the combo unset.
                If Not fl > 255 Then
                    KL_comKS.SelectedIndex = fl - 1
                End If
                fl = CInt(tr.Cells(1, tr.Columns.Count).Column)
                If Not fl > 255 Then
                    KL_comJS.SelectedIndex = fl - 1
                End If
            End If
            app = Nothing
            ' Val returns 0 for a missing or non-numeric setting, which selects the first tab.
            TabControl1.SelectedIndex = CInt(Val(AddinGlobals.ReadSetting("BlankRowTabIndex")))
            _cachedState = False
        Catch ex As Exception
            ' The exception is not shown to the user; only RestoreExcelState runs.
            AddinGlobals.RestoreExcelState()
        End Try
    End Sub

End Class
End Namespace
