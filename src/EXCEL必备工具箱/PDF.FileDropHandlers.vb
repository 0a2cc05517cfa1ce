' Handles files dragged onto the PDF form and a few option handlers that store the user's choices.
' On drop, paths are collected into a de-duplicated list: folders are searched, either top level
' only or recursively depending on OptionCheck, and files are kept by their suffix. The list then
' goes to the routine for the selected tab. The option handlers do nothing while _pendingState is
' true, so nothing is written during initialization.
Imports System.Data
Imports System.IO
Imports System.Text
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.pdf.parser
Imports Microsoft.Web.WebView2.Core
Imports System.Drawing.Imaging
Imports ZXing
Imports Newtonsoft.Json
Namespace EXCEL必备工具箱
Partial Public Class PDF
    Inherits System.Windows.Forms.Form

    Private Sub OnHelpClicked(sender As Object, e As EventArgs)
        ' 加载过程中不保存设置
        If CBool(_pendingState) Then Exit Sub
        ' The value stored under resource key 88708 is empty when BackupCheck is ticked and
        ' resource text 2462 otherwise, so the stored value mirrors the checkbox.
        CopyText(LoadResourceText(88708), CStr(IIf(BackupCheck.Checked, "", LoadResourceText(2462))))
    End Sub

    ' 使得可以把文件拖入到窗口上
    Private Sub OnFileDragEnter(sender As Object, e As DragEventArgs)
        ' A failure while inspecting the drag data is reported here rather than escaping the
        ' event.
        Try
            If e.Data.GetDataPresent(DataFormats.FileDrop) = False Then
                ' 改变光标，给予反馈
                e.Effect = DragDropEffects.None
                Exit Sub
            Else
                ' 允许拖拽文件，改变光标，给予反馈
                e.Effect = DragDropEffects.All
            End If

        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub OnFilesDropped(sender As Object, e As DragEventArgs)
        Try
            ' 设置一个列表接收所有满足条件的文件内容
            Dim aFiles As New List(Of String)

            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                ' 获取拖入的文件
                Dim DraggedFiles() As String = e.Data.GetData(DataFormats.FileDrop)
                For Each file As String In e.Data.GetData(DataFormats.FileDrop)
                    ' A dropped folder is expanded by a pattern search. A dropped file is kept
                    ' only if its lowercased path ends with resource suffix 25184. Anything else
                    ' is ignored.
                    If My.Computer.FileSystem.DirectoryExists(file) Then
                        ' 文件夹：根据选项决定是否包含子文件夹
                        For Each subFile As String In Validation.ExcelHelper.GetFilesMatching(file, CType(IIf(Not OptionCheck.Checked, FileIO.SearchOption.SearchTopLevelOnly, FileIO.SearchOption.SearchAllSubDirectories), FileIO.SearchOption), New String() {CStr(LoadResourceText(89736))})
                            ' Folder results are filtered again by suffix. Contains compares
                            ' case-sensitively, so one path dropped with different casing can be
                            ' added twice.
                            If subFile.ToLower().EndsWith(ResourceStrings.StringTable.GetString(25184)) Then
                                ' 检查是否已经存在于列表中
                                If aFiles.Contains(subFile) = False Then
                                    ' 不存在于列表中时，才将其添加到列表中
                                    aFiles.Add(subFile)
                                End If
                            End If
                        Next
                    ElseIf file.ToLower().EndsWith(CStr(LoadResourceText(25184))) Then
                        ' 检查是否已经存在于列表中
                        If aFiles.Contains(file) = False Then
                            ' 不存在于列表中时，才将其添加到列表中
                            aFiles.Add(file)
                        End If
                    End If
                Next
            End If

            ' With nothing matched, no tab routine runs.
            If aFiles.Count = 0 Then Exit Sub

            ' 按当前选项卡传入提取到的路径
            If TabControl1.SelectedIndex = 0 Then
                ProcessFiles(True, aFiles)
            End If
            If TabControl1.SelectedIndex = 1 Then
                ' Tabs 1, 3 and 5 all call MergePdfFiles and differ only in the third argument:
                ' False here, the default at tab 3 and True at tab 5. Indexes above 6 do nothing.
                MergePdfFiles(True, aFiles, False)
            End If
            If TabControl1.SelectedIndex = 2 Then
                ProcessPdfFiles(True, aFiles)
            End If
            If TabControl1.SelectedIndex = 3 Then
                MergePdfFiles(True, aFiles)
            End If
            If TabControl1.SelectedIndex = 4 Then
                ExportToPdf(True, aFiles)
            End If
            If TabControl1.SelectedIndex = 5 Then
                MergePdfFiles(True, aFiles, True)
            End If
            If TabControl1.SelectedIndex = 6 Then
                读取PDF发票(True, aFiles)
            End If
        Catch ex As Exception
            ' Any failure during collection or processing ends here after Excel's state is
            ' restored, so the drop never throws to the form.
            AddinGlobals.RestoreExcelState()
        End Try
    End Sub

    Private Sub OnFormLoad(sender As Object, e As EventArgs)
        ' 加载过程中不保存设置
        If CBool(_pendingState) Then Exit Sub
        ' The subfolder option can only be changed while SecondRadio is selected.
        OptionCheck.Enabled = SecondRadio.Checked
        ExcelExport.AddinGlobals.SaveSetting(CStr(LoadResourceText(88732)), CStr(IIf(GetRadioButton1(Me).Checked, "", ResourceStrings.StringTable.GetString(2462))))
    End Sub

    Private Sub OnResetClicked(sender As Object, e As EventArgs)
        ' 加载过程中不保存设置
        If CBool(_pendingState) Then Exit Sub
        ' The value is resource text 10170 when OptionCheck is ticked and empty otherwise.
        CopyText(ResourceStrings.StringTable.GetString(88750), CStr(IIf(OptionCheck.Checked, ResourceStrings.StringTable.GetString(10170), "")))
    End Sub

End Class
End Namespace
