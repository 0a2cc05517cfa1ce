' Lists the matching files in a chosen folder on a new worksheet, one row per file, and also wires
' a few small form controls. Command1 remembers the last folder in a setting and collects files
' either from the top level or from all subfolders, depending on a checkbox. It then inserts and
' formats a report sheet at the front of the active workbook and fills one row per file while
' advancing a progress bar. If the form starts closing during the loop, the handler restores
' Excel's application flags and stops.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Core
Imports System.Windows.Forms
Imports System.IO
Imports ExcelExport

Namespace EXCEL必备工具箱
Partial Public Class ExcelReportForm
    Inherits System.Windows.Forms.Form

    Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
        Try
            Dim Dialog As New FolderBrowserDialog  '添加查找文件夹
            Dim strFolder As String
            Dim mys As Excel.Worksheet
            Dim Uri As String
            Dim Iss As FileInfo
            Dim i2 As String()
            Dim N1 As Integer

            strFolder = AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(17186))
            If My.Computer.FileSystem.DirectoryExists(strFolder) Then
                Dialog.SelectedPath = strFolder
            End If
            Dialog.Description = ResourceStrings.StringTable.GetString(552368)
            ' Cancelling exits before the setting or any workbook is touched.
            If Dialog.ShowDialog() <> DialogResult.OK Then '选择文件夹对话框
                Exit Sub
            End If
            strFolder = Dialog.SelectedPath
            ApplyTextPair(ResourceStrings.StringTable.GetString(17186), strFolder)

            '遍历某文件夹和其子文件夹下所有文件
            i2 = Validation.ExcelHelper.GetFilesMatching(strFolder, CType(IIf(Not CType(GetZmlButton(Me), CheckBox).Checked, FileIO.SearchOption.SearchTopLevelOnly, FileIO.SearchOption.SearchAllSubDirectories), FileIO.SearchOption), New String() {"*.xls"}).ToArray
            ' When no file matches, the handler exits before any sheet is added.
            If i2.Length = 0 Then
                Exit Sub
            End If
            ' ActiveWorkbook is needed below, so a workbook is created when none is open.
            If GetWorkbookCount(AddinGlobals.ExcelApp.Workbooks) = 0 Then
                AddinGlobals.ExcelApp.Workbooks.Add()
            End If

            ' Sheets.Add activates the new sheet, so the ActiveWindow settings that follow apply
            ' to it.
            mys = AddinGlobals.ExcelApp.ActiveWorkbook.Sheets.Add(Before:=AddinGlobals.ExcelApp.ActiveWorkbook.Sheets(1))
            mys.Cells(1, 1).Value = "工作簿名"
            mys.Cells(1, 2).Value = "工作表名"
            mys.Cells(1, 3).Value = "工作表路径"
            mys.Cells(1, 4).Value = "文件大小"
            mys.Cells(1, 5).Value = "文件修改时间"
            CallByName(mys.Columns(3), ResourceStrings.StringTable.GetString(80872), CallType.Let, ResourceStrings.StringTable.GetString(552414))
            CallByName(mys.Columns(4), ResourceStrings.StringTable.GetString(80872), CallType.Let, ResourceStrings.StringTable.GetString(552414))
            CallByName(mys.Columns(5), ResourceStrings.StringTable.GetString(80872), CallType.Let, ResourceStrings.StringTable.GetString(552414))
            CallByName(mys.Columns(1), ResourceStrings.StringTable.GetString(12460), CallType.Let, 30)
            CallByName(mys.Columns(2), ResourceStrings.StringTable.GetString(12460), CallType.Let, 40)
            CallByName(mys.Columns(ResourceStrings.StringTable.GetString(552482)), ResourceStrings.StringTable.GetString(12460), CallType.Let, 28)
            CallByName(mys.Rows(1), ResourceStrings.StringTable.GetString(37132), CallType.Let, XlConstants.xlCenter)
            CallByName(mys.Columns(ResourceStrings.StringTable.GetString(552482)), ResourceStrings.StringTable.GetString(37132), CallType.Let, XlConstants.xlCenter)
            mys.Rows.RowHeight = 20
            mys.Range(ResourceStrings.StringTable.GetString(426304)).Interior.ColorIndex = 19
            ' The last bordered row is i2.Count + 1, the header plus one row per file. For
            ' example, 10 files border rows 1 through 11.
            mys.Range(ResourceStrings.StringTable.GetString(552492) & (i2.Count + 1)).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
            AddinGlobals.ExcelApp.ActiveWindow.DisplayGridlines = False
            ' Splitting after column 2 and row 1 and then freezing keeps the header and the first
            ' two columns visible while scrolling.
            SetSplitColumn(AddinGlobals.ExcelApp.ActiveWindow, 2)
            AddinGlobals.ExcelApp.ActiveWindow.SplitRow = 1
            SetFreezePanes(AddinGlobals.ExcelApp.ActiveWindow, True)

            Uri = ""
            Iss = Nothing
            SetProgressEnabled(True)
            CType(GetSecondProgressBar(Me), ProgressBar).Value = 0
            Me.ProgressBar2.Maximum = i2.Count
            ' Screen updating is turned back on after the loop, or in the closing branch.
            AddinGlobals.ExcelApp.ScreenUpdating = False '最大化速度
            For N1 = 0 To i2.Count - 1
                ' The maximum equals the file count, so one increment per file fills the bar on
                ' the last file.
                CType(GetSecondProgressBar(Me), ProgressBar).Value += 1
                ' DoEvents lets the form handle a close request, which is then checked through
                ' _isClosing.
                Application.DoEvents()
                If _isClosing Then
                    AddinGlobals.ExcelApp.ScreenUpdating = True
                    AddinGlobals.ExcelApp.DisplayAlerts = True
                    AddinGlobals.ExcelApp.AskToUpdateLinks = True
                    Exit Sub
                End If
                Uri = i2(N1)

                ' File index N1 maps to row N1 + 2, so the first file lands in row 2 below the
                ' header.
                mys.Cells(N1 + 2, 1).Value = Path.GetFileName(Uri)
                mys.Cells(N1 + 2, 2).Value = Path.GetDirectoryName(Uri)
                Iss = New FileInfo(Uri)
                mys.Cells(N1 + 2, 3).Value = Iss.CreationTime
                mys.Cells(N1 + 2, 4).Value = Iss.LastAccessTime
                mys.Cells(N1 + 2, 5).Value = Iss.LastWriteTime
            Next N1
            AddinGlobals.ExcelApp.ScreenUpdating = True
            SetProgressEnabled(False)
            mys = Nothing
        Catch ex As Exception
            ' Any exception raised in the handler is passed to RunFirstStep.
            RunFirstStep()
        End Try
    End Sub

    Private Sub btn_toMenu_Click(sender As Object, e As EventArgs)
        ShowMySelf(Me)
    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged

        ' While _suppressStartupMessage is set, changes are ignored. Otherwise RadioButton2 is
        ' only ever enabled here, never disabled.
        If _suppressStartupMessage Then Exit Sub
        If ZmlOptionCheckBox.Checked = True Then
            RadioButton2.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The ML_exit menu item passes this form to ProcessItem.
    ''' </summary>
    Private Sub ProcessItem_Click(sender As Object, e As EventArgs) Handles ML_exit.Click
        ProcessItem(Me)
    End Sub

End Class
End Namespace
