' Builds a list dropdown on the second range whose items come from a helper column placed just
' right of the first range. ApplyDropdownValidation reads both fields, fills the helper column
' with an array formula over the first range, and points the second range's validation at that
' column. Sheet and workbook prefixes are added when the two ranges sit in different sheets or
' workbooks. Both fields must be set before the call.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Public Class DependentDropdownForm
    Inherits Form

    ''' <summary>
    ''' _firstRange can be narrowed in place when a whole column was picked.
    ''' </summary>
    Dim _firstRange, _secondRange As Range

    Private Sub ApplyDropdownValidation()
        Dim WB1, WB2 As Workbook, M2, M5 As String, v2 As Boolean, 选区2, ZX2 As Range, M3, v3 As String, M1, M4 As String
        Try
            If _firstRange Is Nothing Then
                MsgBox("", MsgBoxStyle.Information, "")
                Exit Sub
            End If
            If _secondRange Is Nothing Then
                MsgBox("", MsgBoxStyle.Information, "")
                Exit Sub
            End If
            Dim WS1 As Worksheet = _secondRange.Parent
            Dim WS2 As Worksheet = _firstRange.Parent
            WB1 = WS1.Parent
            WB2 = WS2.Parent
            M2 = SS_MB.Text
            M4 = ""
            M5 = ""
            v2 = False
            If WS2.ProtectContents Then
                MsgBox("" & WS2.Name & "", MsgBoxStyle.Information, "")
                Exit Sub
            End If
            ' A full-column pick, where the row count equals the sheet's row count, is cut down to
            ' the rows from the first used row to the column's last row.
            If _firstRange.Rows.Count = WS2.Rows.Count Then
                Dim E2 As Integer = Global.Validation.ExcelHelper.GetLastRow(WS2, _firstRange.Column)
                _firstRange = ExcelExport.AddinGlobals.ExcelApp.Intersect(_firstRange, WS2.Rows(CStr(WS2.UsedRange.Rows(1).Row) & "" & E2))
                If _firstRange Is Nothing Then
                    MsgBox("", MsgBoxStyle.Information, "")
                    Exit Sub
                End If
                MsgBox("" & _firstRange.Address(False, False), MsgBoxStyle.Information, "")
            End If
            选区2 = _firstRange.Offset(0, 1)
            ZX2 = 选区2.Cells(1)
            M3 = _firstRange.EntireColumn.Address(False, False)
            v3 = _firstRange.Address(True, True)
            If MsgBox("" & 选区2.Address(False, False) & "", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
            选区2.Value = ""
            ' The array formula goes into the first helper cell only; AutoFill then copies it over
            ' the rest of the helper range.
            ZX2.FormulaArray = "" & M3 & "" & v3 & "" & v3 & ""
            ZX2.AutoFill(选区2, XlAutoFillType.xlFillDefault)
            If WB1 IsNot WB2 Then
                v2 = True
                M5 = "" & WB2.Name & ""
                WB1.Activate()
            End If
            If WS1 IsNot _firstRange.Parent Then
                M4 = CStr(_firstRange.Parent.Name)
                If Not ExcelExport.AddinGlobals.IsWpsHost Then
                    If ExcelExport.AddinGlobals.ExcelVersion = 12 Then v2 = True
                End If
                WS1.Activate()
            End If
            ' Selecting the second range needs its sheet and workbook active, hence the Activate
            ' calls above.
            _secondRange.Select()
            If ExcelExport.AddinGlobals.ExcelApp.ActiveCell.Value Is Nothing Then
                ExcelExport.AddinGlobals.ExcelApp.ActiveCell.Value = ""
            End If
            M1 = M5 & M4
            If M4 <> "" Then
                M1 = "" & M5 & M4 & ""
            End If
            ' With the helper at B2:B10 on the same sheet and workbook, M4 and M5 stay empty and
            ' v2 stays False, so M1 ends as $B$2:$B$10.
            M1 = M1 & 选区2.Address(True, True)
            If v2 Then
                M1 = "" & M1 & ""
            End If

            Dim D1 As Excel.Validation = _secondRange.Validation
            ' Any existing rule is removed first so that Add starts from an empty validation.
            D1.Delete()
            D1.Add(Type:=XlDVType.xlValidateList, Formula1:="" & M1, Operator:=XlFormatConditionOperator.xlBetween)
            D1.InputMessage = "请输入关键词搜索"
            ' With no error alert, entries outside the list are accepted.
            D1.ShowError = False
            If Not ExcelExport.AddinGlobals.IsInitialized Then
                Me.Dispose()
            End If
            MsgBox(M2 & "", MsgBoxStyle.Information, "")
        Catch ex As Exception
            ' Changes made before the failure, such as the helper formulas, are not undone.
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

End Class
End Namespace
