Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Class ExtractRowsForm
    Inherits System.Windows.Forms.Form

    Public WithEvents Option1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox

    Private Sub OnInfoLinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
        MsgBox(ResourceStrings.StringTable.GetString(12600), MsgBoxStyle.OkOnly)
    End Sub

    Private Sub OnFormLoad(ByVal sender As Object, ByVal e As EventArgs)
        If SettingCheckBox.Checked Then
            SettingPanel.Enabled = True
        Else
            SettingPanel.Enabled = False
        End If
    End Sub

    Private Sub OnOptionCheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        If Option1.Checked Then
            GroupBox6.Enabled = False
            LinkLabel3.Enabled = False
        Else
            OptionPanel.Enabled = True
            OptionLink.Enabled = True
        End If
    End Sub

    Private Sub OnImportDataClick(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' Hides the dialog so the user can click cells on the sheet.
            Me.Hide()
            ' Adds a workbook when none is open, so the input box has a sheet to select from.
            If ExcelExport.AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                ExcelExport.AddinGlobals.ExcelApp.Workbooks.Add()
            End If
            ' The final argument 8 makes Excel return the picked cells as a Range.
            Dim selection As Object = ExcelExport.AddinGlobals.ExcelApp.InputBox(CStr(GetText(357084)), GetText(380), , , , , , 8)
            If CStr(selection) = ResourceStrings.StringTable.GetString(8906) Then
                Dim target As Excel.Range = CType(selection, Excel.Range)
                ' Relative A1 address of the whole rows the selection covers, so selecting B2:C3
                ' gives "2:3".
                RangeTextBox.Text = target.EntireRow.Address(False, False, Excel.XlReferenceStyle.xlA1)
            End If
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        Finally
            Me.Show()
        End Try
    End Sub

    Private Sub OnToolboxButtonClick(ByVal sender As Object, ByVal e As EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns a Boolean as Object. It is True only when the address resolves on the active sheet;
    ''' any exception leaves it False.
    ''' </summary>
    Private Function WriteToActiveSheet(ByVal address As String) As Object
        Dim result As Boolean = False
        Try
            If ExcelExport.AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                ExcelExport.AddinGlobals.ExcelApp.Workbooks.Add()
            End If
            Dim target As Excel.Range = CType(ExcelExport.AddinGlobals.ExcelApp.ActiveSheet, Excel.Worksheet).Range(address)
            result = True
        Catch ex As Exception
        End Try
        Return result
    End Function
End Class
End Namespace
