' Handlers for a form that lets the user pick an output folder and list the worksheet names of the
' active workbook. Both folder handlers open a FolderBrowserDialog that starts at a stored path.
' On OK they put the chosen path in a text box and store it again, through ApplyStringPair or
' SaveSetting. ShowSheetNames fills an input box with the names from GetWorksheetNames, joined by
' a separator from the string table. GetItemsBetween returns the run of names lying between two
' given entries.
Imports System.IO
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Public Class SheetExportForm
    Inherits System.Windows.Forms.Form

    Private Sub OpenSubFormLinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Call New FileNameForm().Show()
    End Sub

    Private Sub ChooseFolderAndExport(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Try
            Dim folder_dig As New FolderBrowserDialog
            Dim file As String = CStr(GetStringResult(ResourceStrings.StringTable.GetString(17186)))
            ' A stored path is preselected only if that folder still exists; otherwise the dialog
            ' opens at its default location.
            If Directory.Exists(file) Then
                folder_dig.SelectedPath = file
            End If
            folder_dig.Description = CStr(GetOwnerAt(137152))
            folder_dig.ShowNewFolderButton = True
            If folder_dig.ShowDialog() = DialogResult.OK Then
                GetTextML(Me).Text = folder_dig.SelectedPath
                ' Writes the chosen folder under the same key it was read from, so the next dialog
                ' starts there.
                ApplyStringPair(ResourceStrings.StringTable.GetString(17186), folder_dig.SelectedPath)
                Debug.WriteLine(folder_dig.SelectedPath)
                ApplyStringPair(GetOwnerAt(424318), folder_dig.SelectedPath)
            End If
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub ShowStartupForm(sender As Object, e As EventArgs)
        Me.Activate()
    End Sub

    Private Sub ExportSheetsWithPrompt(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Dim file As String
        Try
            Dim folder_dig As New FolderBrowserDialog
            file = CStr(GetStringResult(GetOwnerAt(17186)))
            If Directory.Exists(file) Then
                folder_dig.SelectedPath = file
            End If
            folder_dig.Description = CStr(GetOwnerAt(137152))
            folder_dig.ShowNewFolderButton = True
            If folder_dig.ShowDialog() = DialogResult.OK Then
                DB_ML.Text = folder_dig.SelectedPath
                ApplyStringPair(GetOwnerAt(17186), folder_dig.SelectedPath)
                Debug.WriteLine(folder_dig.SelectedPath)
                ' Saves the chosen folder as a setting as well as through ApplyStringPair.
                ExcelExport.AddinGlobals.SaveSetting(CStr(GetOwnerAt(424620)), folder_dig.SelectedPath)
            End If
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub ShowSheetNames(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Dim sheet_Array As List(Of String) = GetWorksheetNames()
        ' With no names, the text box keeps its current content.
        If sheet_Array.Count <= 0 Then
            Return
        End If
        GetDB_textInput(Me).Text = Join(sheet_Array.ToArray(), ResourceStrings.StringTable.GetString(28186))
    End Sub

    Private Function GetWorksheetNames() As List(Of String)
        Dim FGWD_SHEET_LIST As New List(Of String)
        Try
            ' With no open workbook there is no ActiveWorkbook, so an empty list is returned
            ' early.
            If ExcelExport.AddinGlobals.ExcelApp.Workbooks.Count = 0 Then Return FGWD_SHEET_LIST
            Dim wk As Excel.Workbook = ExcelExport.AddinGlobals.ExcelApp.ActiveWorkbook
            ' When checked, only sheets that are xlSheetVisible are listed, and hidden or very
            ' hidden sheets are skipped; when unchecked, every worksheet is listed.
            Dim ds隐藏状态 As Boolean = DB_HLYC.Checked
            '遍历工作簿中的每个工作表
            For Each sheet As Excel.Worksheet In wk.Worksheets
                If Not ds隐藏状态 Then
                    FGWD_SHEET_LIST.Add(sheet.Name)
                ElseIf sheet.Visible = Excel.XlSheetVisibility.xlSheetVisible Then
                    FGWD_SHEET_LIST.Add(sheet.Name)
                End If
            Next
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
        ' After an error, the names gathered before it are still returned.
        Return FGWD_SHEET_LIST
    End Function

    Private Function GetItemsBetween(cell1 As String, cell2 As String, arr As String()) As List(Of String)
        Dim SheetList As New List(Of String)
        Dim index1 As Integer = -1, index2 As Integer = -1
        ' If a name occurs more than once, the last match sets the index.
        For i As Integer = 0 To arr.Length - 1
            If arr(i) = cell1 Then index1 = i
            If arr(i) = cell2 Then index2 = i
        Next
        ' If either name is absent, the result is an empty list.
        If index1 = -1 OrElse index2 = -1 Then Return SheetList

        '向上向下添加工作簿名
        Dim dStep As Integer = If(index1 <= index2, 1, -1)
        For Idx1 As Integer = index1 To index2 Step dStep
            SheetList.Add(arr(Idx1))
        Next

        Return SheetList
    End Function
End Class
End Namespace
