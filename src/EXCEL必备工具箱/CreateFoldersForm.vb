Imports System.IO
Imports Excel = Microsoft.Office.Interop.Excel
Imports ExcelHost
Imports Validation

Namespace EXCEL必备工具箱
Partial Public Class CreateFoldersForm

    Private Sub CreateFoldersForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Icon = AddinGlobals.GetFormIcon(Me)

            ' A saved path is used only if it still exists. Otherwise the text box falls back to
            ' the Desktop.
            If My.Computer.FileSystem.DirectoryExists(AddinGlobals.ReadSetting("PLSCWJJ_Path")) Then
                tML.Text = AddinGlobals.ReadSetting("PLSCWJJ_Path")
            End If
            If tML.Text = "" Then
                tML.Text = My.Computer.FileSystem.SpecialDirectories.Desktop
            End If
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub

    ''' <summary>
    ''' 关闭窗口
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        AddinGlobals.ShowHelp(Me)
    End Sub

    ''' <summary>
    ''' 选择文件夹
    ''' </summary>
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        Dim oldPath As String = ""
        Try
            Dim dialog As FolderBrowserDialog
            dialog = New FolderBrowserDialog
            Dim path As String = ""
            oldPath = ""
            If tML.Text <> "" Then
                If My.Computer.FileSystem.DirectoryExists(tML.Text) Then
                    dialog.SelectedPath = tML.Text
                    oldPath = tML.Text
                End If
            End If

            ' The saved setting is the fallback start folder only when the text box path does not
            ' exist.
            If oldPath = "" Then
                If My.Computer.FileSystem.DirectoryExists(AddinGlobals.ReadSetting("PLSCWJJ_Path")) Then
                    dialog.SelectedPath = AddinGlobals.ReadSetting("PLSCWJJ_Path")
                End If
            End If

            If dialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                path = dialog.SelectedPath
                tML.Text = path
                ' The path is saved only when the dialog returns OK.
                AddinGlobals.SaveSetting("PLSCWJJ_Path", path)
            End If

        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim Rng As Excel.Range
        Dim strPath As String
        Dim strName As String
        Dim strFullName As String
        Dim r As Integer
        Dim K As Integer
        Dim x As Integer
        Dim isFull As Boolean
        Dim driveList As List(Of String)
        Dim strCell As String
        Try
            If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then Exit Sub
            Dim m_sheet As Excel.Worksheet = CType(AddinGlobals.ExcelApp.ActiveSheet, Excel.Worksheet) '活动工作表

            ' The selection can be a shape or chart instead of cells, so anything other than a
            ' Range stops here.
            If TypeName(AddinGlobals.ExcelApp.Selection) <> "Range" Then
                MsgBox("请先选择单元格区域！", vbInformation, "提示")
                Exit Sub
            End If

            Rng = CType(AddinGlobals.ExcelApp.Selection, Excel.Range)
            Try
                If CheckBox1.Checked Then
                    ' Only visible cells are kept when the box is checked. SpecialCells can reach
                    ' beyond the selection, so the result is intersected with the selection again.
                    ' If SpecialCells throws, Rng is cleared so that no cell is processed.
                    Rng = Rng.SpecialCells(Excel.XlCellType.xlCellTypeVisible)
                    If Rng IsNot Nothing Then
                        Rng = AddinGlobals.ExcelApp.Intersect(Rng, CType(AddinGlobals.ExcelApp.Selection, Excel.Range))
                    End If
                End If
            Catch ex As Exception
                Rng = Nothing
            End Try

            If Rng IsNot Nothing Then
                Rng = ExcelHelper.LimitRange(Rng, 7)
            End If

            If Rng Is Nothing Then
                MsgBox("没有可处理的单元格！", vbInformation, "提示")
                Exit Sub
            End If

#Region "获取路径"
            strPath = tML.Text
#End Region
            If Trim(strPath) = "" Then
                MsgBox("请先选择文件夹！", vbInformation, "提示")
                Exit Sub
            End If
            If Not Directory.Exists(strPath) Then
                MsgBox("所选文件夹不存在，请重新选择！", vbInformation, "提示")
                Exit Sub
            End If
            ' The trailing backslash lets relative cell text be appended directly, e.g. "D:\Base"
            ' and "a\b" give "D:\Base\a\b".
            If Strings.Right(strPath, 1) <> "\" Then
                strPath = strPath & "\"
            End If

            strCell = ""
            strName = ""
            strFullName = ""
            r = 0
            K = 0
            x = 0

            driveList = New List(Of String)
            ' Drive names have the form "C:\", which is why the first three characters of a cell
            ' are compared with them after UCase.
            For Each drv As DriveInfo In DriveInfo.GetDrives() '目前挂载的逻辑驱动器
                driveList.Add(drv.Name)
            Next

            For Each cell As Excel.Range In Rng
                strCell = Trim(cell.Value)
                ' Only one leading backslash is removed, so "\a" is treated as a relative path
                ' under the base folder.
                If Mid(strCell, 1, 1) = "\" Then
                    strCell = Strings.Right(strCell, Len(strCell) - 1)
                End If
                strCell = AddinGlobals.ExcelApp.WorksheetFunction.Clean(strCell)
                If strCell = "" Then Continue For

                ' The drive prefix is kept out of the replacements so its colon survives.
                ' Backslashes are never replaced, so nested folders are created in one call.
                If driveList.Contains(UCase(Mid(strCell, 1, 3))) Then
                    '完整路径
                    strName = Strings.Right(strCell, Len(strCell) - 3)
                    strName = Replace(strName, "/", "_")
                    strName = Replace(strName, ":", "_")
                    strName = Replace(strName, "*", "_")
                    strName = Replace(strName, "?", "_")
                    strName = Replace(strName, """", "_")
                    strName = Replace(strName, "<", "_")
                    strName = Replace(strName, ">", "_")
                    strName = Replace(strName, "|", "_")
                    strFullName = Mid(strCell, 1, 3) & strName
                    isFull = True
                Else
                    '相对路径
                    strCell = Replace(strCell, "/", "_")
                    strCell = Replace(strCell, ":", "_")
                    strCell = Replace(strCell, "*", "_")
                    strCell = Replace(strCell, "?", "_")
                    strCell = Replace(strCell, """", "_")
                    strCell = Replace(strCell, "<", "_")
                    strCell = Replace(strCell, ">", "_")
                    strCell = Replace(strCell, "|", "_")
                    strFullName = strPath & strCell
                    x = x + 1
                    isFull = False
                End If

                ' Folders that already exist are skipped and not counted. A failed create is
                ' ignored and leaves r unchanged.
                If Not My.Computer.FileSystem.DirectoryExists(strFullName) Then
                    Try
                        My.Computer.FileSystem.CreateDirectory(strFullName)
                        r = r + 1
                        If isFull Then K = K + 1
                    Catch ex As Exception
                    End Try
                End If
            Next

            driveList = Nothing

            If Not AddinGlobals.IsInitialized Then
                Me.Close()
            End If

            If r > 0 Then
                MsgBox("操作完成！", vbInformation, "提示")
            End If

            ' The base folder opens only when the number of created folders exceeds the number of
            ' full-path folders created. For example, 3 created with 1 full path opens it.
            If r - K > 0 Then
                Process.Start(strPath)
            End If

        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub

End Class
End Namespace
