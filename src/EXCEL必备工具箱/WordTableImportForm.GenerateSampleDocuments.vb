Imports System.IO
Imports Microsoft.Office.Interop

Namespace EXCEL必备工具箱
Partial Public Class WordTableImportForm
    Inherits System.Windows.Forms.Form

#Region "生成情况通报"
    Private Sub GenerateReport(sender As System.Object, e As System.EventArgs)
        Dim path As String = ""
        Dim itemid As Integer
        Try
            ' Each row holds one sheet: indexes 0 to 7 fill the 3x4 header table row by row, and 8
            ' to 17 fill the 2x5 inner table.
            Dim data(2, 17) As String
            data(0, 0) = "姓名"
            data(0, 1) = "张三"
            data(0, 2) = "出生年月"
            data(0, 3) = "199303"
            data(0, 4) = "婚姻状况"
            data(0, 5) = "未婚"
            data(0, 6) = "家庭成分"
            data(0, 7) = "职员"
            data(0, 8) = "文化程度"
            data(0, 9) = "大学本科"
            data(0, 10) = "健康状况"
            data(0, 11) = "良好"
            data(0, 12) = "任职时间"
            data(0, 13) = "2018年04月"
            data(0, 14) = "学位"
            data(0, 15) = "学士"
            data(0, 16) = "初次从事审计工作时间"
            data(0, 17) = "2015年01月"
            data(1, 0) = "    |    |    |    "
            data(1, 1) = "主管部委"
            data(1, 2) = "工作经历"
            data(1, 3) = "作何证明人"
            data(1, 4) = "出任职务、技术职称"
            data(1, 5) = "任职时间"
            data(1, 6) = "部门"
            data(1, 7) = "进入审计机关时间"
            data(1, 8) = "进入时的文化程度"
            data(1, 9) = "进入时何种学历"
            data(1, 10) = "进入时所学专业"
            data(1, 11) = "毕业时间"
            data(1, 12) = "毕业毕业院校"
            data(1, 13) = "进入时学位"
            data(1, 14) = "技术职称及取得时间"
            data(1, 15) = "熟悉专业有哪些"
            data(1, 16) = "从事审计工作时间"
            data(1, 17) = "是否注册会计师"
            data(2, 0) = "    |    |    |    "
            data(2, 1) = "监察局"
            data(2, 2) = "被审计单位审计项目"
            data(2, 3) = "被审计单位类别"
            data(2, 4) = "被审计部门"
            data(2, 5) = "任职时间"
            data(2, 6) = "审计方式"
            data(2, 7) = "所任职务"
            data(2, 8) = "任职时间"
            data(2, 9) = "所任职务"
            data(2, 10) = "任职时间"
            data(2, 11) = "所任职务"
            data(2, 12) = "任职时间"
            data(2, 13) = "所任职务"
            data(2, 14) = "任职时间"
            data(2, 15) = "所任职务"
            data(2, 16) = "任职时间"
            data(2, 17) = "所任职务"
            ' There is one file name per row of data, and it is indexed by itemid when saving.
            Dim names() As String = {CStr(GetStringResource(67346)), CStr(GetStringResource(67364)), CStr(GetStringResource(67388))}

            SetGroupsEnabled(True)
            ProgressBar1.Value = 0
            ' Four steps: one before Word starts and one for each of the three documents.
            ProgressBar1.Maximum = 4
            ProgressBar1.Value = ProgressBar1.Value + 1

            If EnsureWordRunning() Then
                WordApp = New Word.Application()
            End If

            ' The parts are joined by plain concatenation, so any separator has to come from the
            ' resource string. The same applies when names(itemid) is appended on save.
            path = Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & CStr(GetStringResource(67412))
            If Not Directory.Exists(path) Then
                Directory.CreateDirectory(path)
            End If

            For itemid = 0 To 2
                ProgressBar1.Value = ProgressBar1.Value + 1

                Dim document As Word.Document
                document = WordApp.Documents.Add

                Dim paragraph As Word.Paragraph
                paragraph = document.Paragraphs(1)
                paragraph.Alignment = Word.WdParagraphAlignment.wdAlignParagraphCenter
                paragraph.Range.Font.Name = "仿宋"
                paragraph.Range.Font.Size = 16
                paragraph.Range.Font.Bold = True
                paragraph.Range.Text = "审查汇总表"

                Dim tables As Word.Table

                document.Tables.Add(document.Paragraphs.Add().Range, 3, 4, Word.WdDefaultTableBehavior.wdWord9TableBehavior)
                tables = document.Tables(1)
                tables.Range.Font.Name = "宋体"
                tables.Range.Font.Size = 16
                tables.Range.Font.Bold = False

                tables.Cell(1, 1).Range.Text = data(itemid, 0)
                tables.Cell(1, 2).Range.Text = data(itemid, 1)
                tables.Cell(1, 3).Range.Text = data(itemid, 2)
                tables.Cell(1, 4).Range.Text = data(itemid, 3)
                tables.Cell(2, 1).Range.Text = data(itemid, 4)
                tables.Cell(2, 2).Range.Text = data(itemid, 5)
                tables.Cell(2, 3).Range.Text = data(itemid, 6)
                tables.Cell(2, 4).Range.Text = data(itemid, 7)
                tables.Rows(3).Height = WordApp.CentimetersToPoints(3.5)
                ' Splitting the first cell of row 3 leaves that row with five cells, so cells 2 to
                ' 5 can be merged into one wide notes cell beside a narrow label cell.
                tables.Cell(3, 1).Split(1, 2)

                Dim mergeRange As Word.Range
                ' Cells.Merge is applied to the selection, so the span from cell 2's start to cell
                ' 5's end is selected first.
                mergeRange = document.Range(tables.Cell(3, 2).Range.Start, tables.Cell(3, 5).Range.End)
                mergeRange.Select()
                WordApp.Application.Selection.Cells.Merge()
                ' The first sheet keeps its row 3 label empty; the other two get a label from the
                ' resource table.
                tables.Cell(3, 1).Range.Text = CStr(IIf(itemid = 0, "", ResourceStrings.StringTable.GetString(67472)))
                tables.Cell(3, 1).VerticalAlignment = Word.WdCellVerticalAlignment.wdCellAlignVerticalCenter

                Dim cell As Word.Cell
                cell = tables.Cell(3, 2)
                cell.Range.Text = ResourceStrings.StringTable.GetString(67484)
                cell.Range.Paragraphs(1).Range.Select()
                ' Moving to the end of the cell's first line puts the selection inside cell (3,2),
                ' so the inner table is nested there and cell.Tables(1) finds it.
                WordApp.Application.Selection.EndKey(Word.WdUnits.wdLine)
                document.Tables.Add(WordApp.Application.Selection.Range, 2, 5, Word.WdDefaultTableBehavior.wdWord9TableBehavior, Word.WdAutoFitBehavior.wdAutoFitFixed)

                Dim innerTable As Word.Table
                innerTable = cell.Tables(1)
                innerTable.Cell(1, 1).Range.Text = data(itemid, 8)
                innerTable.Cell(1, 2).Range.Text = data(itemid, 9)
                innerTable.Cell(1, 3).Range.Text = data(itemid, 10)
                innerTable.Cell(1, 4).Range.Text = data(itemid, 11)
                innerTable.Cell(1, 5).Range.Text = data(itemid, 12)
                innerTable.Cell(2, 1).Range.Text = data(itemid, 13)
                innerTable.Cell(2, 2).Range.Text = data(itemid, 14)
                innerTable.Cell(2, 3).Range.Text = data(itemid, 15)
                innerTable.Cell(2, 4).Range.Text = data(itemid, 16)
                innerTable.Cell(2, 5).Range.Text = data(itemid, 17)

                document.SaveAs2(path & names(itemid))
                document.Close()
            Next

            SetGroupsEnabled(False)
            If MsgBox(GetStringResource(67498), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, ResourceStrings.StringTable.GetString(380)) = MsgBoxResult.Yes Then
                Process.Start(path)
            End If
        Catch ex As Exception
            SetGroupsEnabled(False)
            ExcelExport.AddinGlobals.ReportError()
            If WordApp IsNot Nothing Then
                Try
                    WordApp.Quit(False)
                Catch
                End Try
                WordApp = Nothing
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when no Word instance exists or the existing one throws on access, so the
    ''' caller creates a new instance; a responding instance is reused.
    ''' </summary>
    Private Function EnsureWordRunning() As Boolean
        Try
            If WordApp Is Nothing Then
                Return True
            Else
                If WordApp.Documents.Count >= 0 Then
                    Return False
                End If
            End If
        Catch ex As Exception
        End Try
        Return True
    End Function

    Private Sub BrowseFile(sender As System.Object, e As System.EventArgs)
        Dim lastFolder As String = ""
        Try
            Dim file_全部 As String = ""
            With New OpenFileDialog
                lastFolder = ExcelExport.AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(17186))
                ' The stored setting is used as the start folder only if it names an existing
                ' directory. Otherwise the dialog opens at its default.
                If My.Computer.FileSystem.DirectoryExists(lastFolder) Then
                    .InitialDirectory = lastFolder
                End If
                .Filter = "Word文件|*.docx*"
                .Title = "选择【全部情况通报】"
                ' The form stays hidden while the dialog is open and is shown again after it
                ' closes.
                Me.Hide()
                If .ShowDialog = DialogResult.OK Then
                    file_全部 = .FileName
                    ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(17186), CStr(ExcelExport.AddinGlobals.GetParentPath(file_全部)))
                    PathTextBox.Text = file_全部
                End If
                Me.Show()
            End With
        Catch ex As Exception
            AddinGlobals.RestoreExcelState()
        End Try
    End Sub

#End Region

End Class
End Namespace
