Imports Microsoft.Office.Interop
Imports ExcelExport

Namespace EXCEL必备工具箱
Partial Public Class BatchExtractSheetsForm
    Inherits System.Windows.Forms.Form

    Private Sub HandleFormLoad(ByVal sender As Object, ByVal e As EventArgs)

    End Sub
    Private Sub LoadSheetNames(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' With no workbook open, ActiveWindow and ActiveWorkbook would be Nothing. The sub
            ' returns before clearing, so the old list stays.
            If AddinGlobals.ExcelApp.Workbooks.Count <= 0 Then
                Exit Sub
            End If
            ' The list is cleared before rebuilding so that reloading does not add the names
            ' twice.
            CheckedListBox1.Items.Clear()
            Dim SheetList As New List(Of String)
            ' SelectedSheets can also hold chart sheets. Only worksheet names are kept, since only
            ' worksheets are listed below.
            For Each item As Object In AddinGlobals.ExcelApp.ActiveWindow.SelectedSheets
                If item.Type = Excel.XlSheetType.xlWorksheet Then
                    SheetList.Add(item.Name)
                End If
            Next

            Dim ws As Excel.Worksheet
            For Each ws In AddinGlobals.ExcelApp.ActiveWorkbook.Worksheets

                ' With this box checked, both hidden and very hidden sheets are left out, because
                ' anything other than xlSheetVisible is skipped.
                If ThirdCheckBox.Checked Then
                    If ws.Visible <> Excel.XlSheetVisibility.xlSheetVisible Then GoTo next11
                End If
                CheckedListBox1.Items.Add(ws.Name) '名称过滤1
                If SheetList.Contains(ws.Name) Then
                    ' Items.Count - 1 is the item just added, so it must be checked right after
                    ' the Add.
                    CheckedListBox1.SetItemChecked(CheckedListBox1.Items.Count - 1, True)
                End If

next11:
            Next
        Catch ex As Exception
            ' If an error occurs partway through, the list may be left partly filled.
            AddinGlobals.RestoreExcelState()
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "提示")
        End Try
    End Sub
    Private Sub HandleSaveFolderLinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
        Try
            Dim folderDlg As New FolderBrowserDialog
            folderDlg.ShowNewFolderButton = True
            folderDlg.Description = ""
            ' The text box changes only when the user confirms the dialog.
            If folderDlg.ShowDialog() <> DialogResult.OK Then
                Exit Sub
            End If
            SaveMLtext.Text = folderDlg.SelectedPath '设置选择的文件夹路径添加到文本框
            If SaveMLtext.Text.Trim().Count > 0 Then
                MsgBox("增加请点击总分类表后右键 -> 新建工作表", MsgBoxStyle.Information, "提示")
                SaveMLtext.Focus()
            End If
        Catch ex As Exception
            AddinGlobals.RestoreExcelState()
        End Try
    End Sub
    Private Sub CheckAllSheets(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
        Try
            If CheckedListBox1.Items.Count = 0 Then
                Exit Sub
            End If
            Dim LastItem As Integer = CheckedListBox1.Items.Count - 1

            Dim I As Integer = 0
            While I <= LastItem
                CheckedListBox1.SetItemChecked(I, True)
                I = I + 1
            End While

        Catch ex As Exception
            AddinGlobals.RestoreExcelState()
        End Try
    End Sub
    Private Sub UncheckAllSheets(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
        Try
            If CheckedListBox1.Items.Count = 0 Then
                Exit Sub
            End If
            Dim I As Integer = 0
            While I <= CheckedListBox1.Items.Count - 1
                CheckedListBox1.SetItemChecked(I, False)
                I = I + 1
            End While

        Catch ex As Exception
            AddinGlobals.RestoreExcelState()
        End Try
    End Sub

End Class
End Namespace
