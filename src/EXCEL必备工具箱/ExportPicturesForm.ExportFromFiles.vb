Imports Microsoft.Office.Interop
Imports System.IO
Imports ExcelExport
Namespace EXCEL必备工具箱
Partial Public Class ExportPicturesForm
    Inherits System.Windows.Forms.Form

    Public WithEvents P1 As RadioButton
    Public WithEvents P5 As RadioButton
    Public WithEvents P3 As RadioButton

    Private Sub ExportButton_Click(sender As Object, e As EventArgs)
        Dim xj As Excel.Application
        Dim 已打开全名 As List(Of String), 已打开名称 As List(Of String)
        Dim 文件 As String, 工作簿名 As String
        Dim wb As Excel.Workbook
        Dim 格式 As String
        Dim 目录 As String
        Dim 对话框 As FolderBrowserDialog
        Dim 数量 As Integer
        Dim 当前表 As Excel.Worksheet
        Dim 提示 As String
        Dim 导出数 As Integer
        Try
            ' Work only goes ahead once user info is loaded. If it is still empty after one
            ' reload, the form closes and ZCTIP is shown instead.
            If AddinGlobals.LastSheetName = "" Then
                AddinGlobals.LoadUserInfo()
                If AddinGlobals.LastSheetName = "" Then
                    Me.Close()
                    Dim 注册窗 As New ZCTIP
                    注册窗.ShowDialog()
                    Exit Sub
                End If
            End If
            If AddinGlobals.LastSheetName = "" Then Exit Sub

            Validation.ExcelHelper.SelectFiles(RadioFold.Checked, Czml.Checked, True, "", ResourceStrings.StringTable.GetString(137852), ResourceStrings.StringTable.GetString(24354))
            ' A Boolean False in SelectionCache means file selection was cancelled, so the form is
            ' shown again.
            If TypeName(AddinGlobals.SelectionCache) = ResourceStrings.StringTable.GetString(39952) AndAlso AddinGlobals.SelectionCache = False Then
                Me.Show()
                Exit Sub
            End If
            ' An empty selection or a count of zero is reported to the user, and the form is shown
            ' again.
            If AddinGlobals.SelectionCache Is Nothing OrElse CallByName(AddinGlobals.SelectionCache, ResourceStrings.StringTable.GetString(39970), CallType.Get) = 0 Then
                MsgBox(ResourceStrings.StringTable.GetString(39986), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                Me.Show()
                Exit Sub
            End If

            xj = AddinGlobals.ExcelApp
            已打开全名 = Validation.ExcelHelper.GetOpenWorkbookNames(True)
            已打开名称 = Validation.ExcelHelper.GetOpenWorkbookNames(False)
            文件 = ""
            工作簿名 = ""
            wb = Nothing
            ' Adds a workbook when none is open, so that ActiveSheet below refers to a sheet.
            If xj.Workbooks.Count = 0 Then
                xj.Workbooks.Add()
            End If

            格式 = ""
            ' Each checked option overwrites the one before, so the last one checked wins. P0
            ' leaves the format empty.
            If P0.Checked Then 格式 = ""
            If P1.Checked Then 格式 = ResourceStrings.StringTable.GetString(137042)
            If P2.Checked Then 格式 = ResourceStrings.StringTable.GetString(137052)
            If P3.Checked Then 格式 = ResourceStrings.StringTable.GetString(137064)
            If P4.Checked Then 格式 = ResourceStrings.StringTable.GetString(137078)
            If P5.Checked Then 格式 = ResourceStrings.StringTable.GetString(137086)
            导出数 = 0

            目录 = ""
            对话框 = New FolderBrowserDialog
            ' The last used folder is preselected only if it still exists. It is saved again only
            ' when the dialog returns OK.
            If My.Computer.FileSystem.DirectoryExists(AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(17186))) Then
                对话框.SelectedPath = AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(17186))
            End If
            对话框.Description = ResourceStrings.StringTable.GetString(137896)
            对话框.ShowNewFolderButton = True
            If 对话框.ShowDialog() = DialogResult.OK Then
                目录 = 对话框.SelectedPath
                AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(17186), 目录)
            End If
            ' Leaving here is harmless, because the Excel settings have not been changed yet.
            If 目录 = "" Then Exit Sub
            ' Strips a trailing separator so that paths built from the folder do not double it.
            If Strings.Right(目录, 1) = ResourceStrings.StringTable.GetString(400) Then
                目录 = Strings.Left(目录, Len(目录) - 1)
            End If

            xj.ScreenUpdating = False
            xj.AskToUpdateLinks = False
            SetOptionControlsEnabled(True)
            ProgressBar2.Value = 0
            ' Items are read from index 1 to UBound, so the bar reaches its maximum after the last
            ' file.
            ProgressBar2.Maximum = UBound(AddinGlobals.SelectionCache, 1)
            数量 = UBound(AddinGlobals.SelectionCache, 1)
            For cnt = 1 To 数量
                文件 = CStr(AddinGlobals.SelectionCache(cnt))
                ProgressBar2.Value = ProgressBar2.Value + 1
                Application.DoEvents()
                ' If the form closes during DoEvents, the Excel settings are restored before
                ' leaving.
                If _isClosing Then
                    AddinGlobals.ExcelApp.ScreenUpdating = True
                    AddinGlobals.ExcelApp.DisplayAlerts = True
                    AddinGlobals.ExcelApp.AskToUpdateLinks = True
                    Exit Sub
                End If
                工作簿名 = Path.GetFileName(文件)
                ' A workbook already open under this full path is reused and left open afterwards.
                If 已打开全名.Contains(文件) Then
                    wb = xj.Workbooks(工作簿名)
                Else
                    ' Excel cannot open two workbooks with the same name at once, so a same-name
                    ' file from another path is skipped.
                    If 已打开名称.Contains(Path.GetFileName(文件)) Then
                        MsgBox(ResourceStrings.StringTable.GetString(28108) & IIf(AddinGlobals.IsWpsHost, ResourceStrings.StringTable.GetString(28132), ResourceStrings.StringTable.GetString(28142)) & ResourceStrings.StringTable.GetString(28156) & ResourceStrings.StringTable.GetString(28186) & ResourceStrings.StringTable.GetString(28186) & ResourceStrings.StringTable.GetString(28194) & Path.GetFileName(文件) & ResourceStrings.StringTable.GetString(28218) & 文件 & ResourceStrings.StringTable.GetString(28232), MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(380))
                        Continue For
                    End If
                    当前表 = AddinGlobals.ExcelApp.ActiveSheet
                    Validation.ExcelHelper.PrepareSheet(当前表, True)
                    wb = AddinGlobals.ExcelApp.Workbooks.Open(文件, False)
                End If
                ' 导出数 is only changed inside this call and is the total reported below.
                ExportShapesToFiles(wb, 格式, 目录, 导出数)
                ' Closes, without saving, only the workbooks this loop opened.
                If Not 已打开全名.Contains(wb.FullName) Then
                    wb.Close(False)
                End If
            Next

            xj.ScreenUpdating = True
            xj.AskToUpdateLinks = True
            xj.DisplayAlerts = True
            SetOptionControlsEnabled(False)
            AddinGlobals.SelectionCache = Nothing
            If Not AddinGlobals.IsInitialized Then
                Me.Close()
            End If
            AddinGlobals.ExcelApp.CutCopyMode = 0
            If 导出数 > 0 Then
                MsgBox(String.Format(ResourceStrings.StringTable.GetString(137302), 导出数), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
            Else
                提示 = ResourceStrings.StringTable.GetString(137928)
                MsgBox(ResourceStrings.StringTable.GetString(137534) & 提示, MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
            End If
            If 导出数 > 0 Then
                ' The folder is opened only when at least one file was saved.
                Process.Start(目录)
            End If
            xj = Nothing
        Catch ex As Exception
            ResetWorkbookState()
        End Try
    End Sub
End Class
End Namespace
