Option Strict Off

Imports Microsoft.Office.Interop
Imports ExcelExport

Namespace EXCEL必备工具箱
Partial Public Class BatchExtractSheetsForm
    Inherits System.Windows.Forms.Form

    Private _pendingState As Object

    Private Sub HandleTabNoticeShown(ByVal a As Object, ByVal b As EventArgs)
        If _pendingState = False Then
            SetPreference(GetResourceText(110296), CStr(TabControl1.SelectedIndex))
        End If
    End Sub

    Private Sub LoadWorksheetNames(ByVal a As Object, ByVal b As EventArgs)
        Dim selectedNames As List(Of String)
        Dim selectedSheet As Object
        Dim worksheet As Excel.Worksheet
        Try
            Me.Location = AddinGlobals.GetFormLocation(Me)
            If ReadWorkbookCount(AddinGlobals.ExcelApp.Workbooks) > 0 Then
                selectedNames = New List(Of String)()
                For Each selectedSheet In AddinGlobals.ExcelApp.ActiveWindow.SelectedSheets
                    If CallByName(selectedSheet, ResourceStrings.StringTable.GetString(8226), CallType.Get) = Excel.XlSheetType.xlWorksheet Then
                        selectedNames.Add(CStr(CallByName(selectedSheet, CStr(GetResourceText(8238)), CallType.Get)))
                    End If
                Next
                For Each worksheet In AddinGlobals.ExcelApp.ActiveWorkbook.Worksheets
                    If ThirdCheckBox.Checked Then
                        If Not ReadLastSheet(Me).Checked Then
                            Continue For
                        End If
                        If worksheet.Visible <> Excel.XlSheetVisibility.xlSheetVisible Then
                            Continue For
                        End If
                    End If
                    CType(ReadSheetList(Me), CheckedListBox).Items.Add(worksheet.Name)
                    If selectedNames.Contains(worksheet.Name) Then
                        CType(ReadSheetList(Me), CheckedListBox).SetItemChecked(CType(ReadSheetList(Me), CheckedListBox).Items.Count - 1, True)
                    End If
                Next
            End If
            TabControl1.SelectedIndex = CInt(Val(AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(110296))))
            _pendingState = False
        Catch ex As Exception
            ReleaseExcelHandles()
        End Try
    End Sub

    Private Sub HandleCancelClick(ByVal a As Object, ByVal b As EventArgs)
        Me.Close()
    End Sub

    Private Sub HandleApplyClick(ByVal a As Object, ByVal b As EventArgs)
        ReleaseComObject(Me)
    End Sub

    Private Sub UpdateControlStates(ByVal a As Object, ByVal b As EventArgs)
        If ReadFoldRadio(Me).Checked Then
            ReadSkipHiddenCheck(Me).Enabled = True
        Else
            Czml.Enabled = False
        End If
    End Sub

    Private Sub EnableSelectionControls(ByVal a As Object, ByVal b As EventArgs)
        If ReadSkipHiddenCheck(Me).Checked Then
            ReadFoldRadio(Me).Enabled = True
        End If
    End Sub
End Class
End Namespace
