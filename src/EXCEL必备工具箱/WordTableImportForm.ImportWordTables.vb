Imports Microsoft.Office.Interop

Namespace EXCEL必备工具箱
    Partial Public Class WordTableImportForm
        Inherits Form

        Private Sub ExportButton_Click(sender As Object, e As EventArgs)
            Dim 模板路径 As String
            Dim 文档 As Word.Document
            Dim 表格数 As Integer
            Dim 记录 As ExportRecord
            Dim 记录列表 As List(Of ExportRecord)
            Dim 表格 As Word.Table
            Dim 单元格 As Word.Cell
            Dim 子单元格 As Word.Cell
            Dim 内容 As String
            Dim 工作表 As Excel.Worksheet
            Dim 区域 As Excel.Range
            Dim 已处理文件数 As Integer
            Dim 行号 As Integer
            Dim 起始行号 As Integer
            Dim 上一标题 As String
            Dim 已写文件名 As Boolean
            Try
                Dim 文件列表 As New List(Of String)
                ' Multi-table mode reads only the template's first table as the layout. Each table
                ' of each document is then matched against it.
                Dim 多表模式 As Boolean = TQ2.Checked
                文件列表 = Validation.ExcelHelper.SelectFiles(XQ2.Checked, EnableCheckBox.Checked, ResourceStrings.StringTable.GetString(16752), "", ResourceStrings.StringTable.GetString(67738), ResourceStrings.StringTable.GetString(67780))
                If 文件列表 Is Nothing Then
                    Me.Activate()
                    Exit Sub
                End If
                ' Nothing and an empty list are handled apart. Only the empty list shows a
                ' message.
                If 文件列表.Count = 0 Then
                    MsgBox(ResourceStrings.StringTable.GetString(39986), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Me.Activate()
                    Exit Sub
                End If
                模板路径 = PathTextBox.Text
                If Not IO.File.Exists(模板路径) Then
                    MsgBox(ResourceStrings.StringTable.GetString(67822), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If
                ' SetGroupsEnabled(False) reverses this on the early exits and at the end.
                SetGroupsEnabled(True)
                ProgressBar1.Value = 0
                ' Three steps advance the bar before the file loop, then one more per file. With 5
                ' files, Maximum is 8.
                ProgressBar1.Maximum = 文件列表.Count + 1 + 1 + 1
                ProgressBar1.Value += 1
                If EnsureWordRunning() Then
                    WordApp = New Word.Application
                End If
                ProgressBar1.Value += 1
                文档 = WordApp.Documents.Open(模板路径, , True)
                If 文档.Tables.Count = 0 Then
                    SetGroupsEnabled(False)
                    CType(文档, Word._Document).Close(False)
                    MsgBox(ResourceStrings.StringTable.GetString(67864), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If
                ProgressBar1.Value += 1
                表格数 = 文档.Tables.Count
                记录 = New ExportRecord
                记录列表 = New List(Of ExportRecord)
                表格 = Nothing
                单元格 = Nothing
                内容 = ""
                ' Only table 1 of the template becomes the column layout here. Its records are
                ' re-pointed at each document table further down.
                If 多表模式 Then
                    表格数 = 1
                End If

                '读取模板中有内容的单元格
                For 表序号 = 1 To 表格数
                    With 文档.Tables(表序号)
                        For 行 = 1 To .Rows.Count
                            For 列 = 1 To .Columns.Count
                                ' Cell(row, column) throws where merged cells leave no cell at
                                ' that position. Those positions are skipped.
                                Try
                                    单元格 = .Cell(行, 列)
                                Catch ex As Exception
                                    Continue For
                                End Try
                                ' A record from a nested table keeps an empty Label. It stores the
                                ' nested row in Offset and the nested column in Length, and its
                                ' Title contains the separator. Later steps tell the two kinds
                                ' apart by these facts.
                                If 单元格.Tables.Count <> 0 Then
                                    '单元格中嵌套的表格
                                    For 子表序号 = 1 To 单元格.Tables.Count
                                        With 单元格.Tables(子表序号)
                                            For 子行 = 1 To .Rows.Count
                                                For 子列 = 1 To .Columns.Count
                                                    Try
                                                        子单元格 = .Cell(子行, 子列)
                                                    Catch ex As Exception
                                                        Continue For
                                                    End Try
                                                    内容 = Trim(子单元格.Range.Text)
                                                    If 内容 <> "" Then
                                                        内容 = Replace(内容, ResourceStrings.StringTable.GetString(67910), "")
                                                    End If
                                                    ' A cell that held nothing but the removed text is
                                                    ' now empty and gets no column.
                                                    If 内容 <> "" Then
                                                        记录 = New ExportRecord
                                                        记录.TableIndex = 表序号
                                                        记录.RowIndex = 行
                                                        记录.ColumnIndex = 列
                                                        记录.Label = ""
                                                        记录.NestedTableIndex = 子表序号
                                                        记录.Offset = 子行
                                                        记录.Length = 子列
                                                        记录.Keyword = FormatAsText(内容)
                                                        记录.Title = 表序号 & ResourceStrings.StringTable.GetString(26536) & 行 & ResourceStrings.StringTable.GetString(26536) & 列
                                                        记录列表.Add(记录)
                                                    End If
                                                Next
                                            Next
                                        End With
                                    Next
                                Else
                                    内容 = Trim(单元格.Range.Text)
                                    If 内容 <> "" Then
                                        内容 = Replace(内容, ResourceStrings.StringTable.GetString(67910), "")
                                    End If
                                    If 内容 <> "" Then
                                        记录 = New ExportRecord
                                        记录.TableIndex = 表序号
                                        记录.RowIndex = 行
                                        记录.ColumnIndex = 列
                                        记录.Label = FormatAsText(内容)
                                        记录.Title = CStr(表序号)
                                        记录列表.Add(记录)
                                    End If
                                End If
                            Next
                        Next
                    End With
                Next
                CType(文档, Word._Document).Close(False)

                ' No header columns means nothing to export, so Excel is never touched.
                If 记录列表.Count = 0 Then
                    SetGroupsEnabled(False)
                    MsgBox(ResourceStrings.StringTable.GetString(67918), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                End If

                If ExcelExport.AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                    ExcelExport.AddinGlobals.ExcelApp.Workbooks.Add()
                End If
                工作表 = CType(ExcelExport.AddinGlobals.ExcelApp.ActiveSheet, Excel.Worksheet)
                ' A sheet that already holds data is never written over. A new workbook is added
                ' instead.
                If Not Validation.ExcelHelper.IsSheetEmpty(工作表, False) Then
                    ExcelExport.AddinGlobals.ExcelApp.Workbooks.Add()
                    工作表 = CType(ExcelExport.AddinGlobals.ExcelApp.ActiveSheet, Excel.Worksheet)
                End If
                ' Screen updating stays off through the export. It is turned back on at the end
                ' and on the closing exits.
                ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = False

                '表头
                With 工作表
                    ' Column 1 holds the file path and column 2 the table number. Record n goes to
                    ' column n + 3.
                    CallByName(.Cells(1), ResourceStrings.StringTable.GetString(21678), CallType.Let, ResourceStrings.StringTable.GetString(67972))
                    CallByName(.Cells(1, 2), ResourceStrings.StringTable.GetString(21678), CallType.Let, ResourceStrings.StringTable.GetString(67988))
                    For 序号 = 0 To 记录列表.Count - 1
                        记录 = 记录列表(序号)
                        ' Plain cells have no separator in Title and show their Label. Nested
                        ' cells show their Keyword.
                        CallByName(.Cells(1, 序号 + 3), ResourceStrings.StringTable.GetString(21678), CallType.Let, IIf(Not 记录.Title.Contains(ResourceStrings.StringTable.GetString(26536)), 记录.Label, 记录.Keyword))
                    Next
                End With

                '逐个文件读取内容
                With 工作表
                    已处理文件数 = 0
                    行号 = 1
                    起始行号 = 行号
                    ' The template may be among the chosen files. It is skipped so it does not
                    ' become a data row.
                    For Each 文件 In 文件列表
                        If 文件 = 模板路径 Then
                            Continue For
                        End If
                        已处理文件数 += 1
                        ProgressBar1.Value += 1
                        ' This lets a pending close request set _isClosing. Excel settings are
                        ' restored before leaving.
                        Application.DoEvents()
                        If _isClosing Then
                            ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                            ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
                            ExcelExport.AddinGlobals.ExcelApp.AskToUpdateLinks = True
                            Exit Sub
                        End If
                        文档 = WordApp.Documents.Open(文件, , True)
                        If 文档.Tables.Count <> 0 Then
                            上一标题 = ""
                            表格 = Nothing
                            单元格 = Nothing
                            起始行号 = 行号
                            ' In single-table mode only a document's first table is read.
                            For 当前表 = 1 To CInt(IIf(多表模式, 文档.Tables.Count, 1))
                                Application.DoEvents()
                                If _isClosing Then
                                    ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                                    ExcelExport.AddinGlobals.ExcelApp.DisplayAlerts = True
                                    ExcelExport.AddinGlobals.ExcelApp.AskToUpdateLinks = True
                                    Exit Sub
                                End If
                                已写文件名 = False
                                For 序号 = 0 To 记录列表.Count - 1
                                    记录 = 记录列表(序号)
                                    ' The shared records are changed in place. Row and column
                                    ' stay, and only the table number follows the current document
                                    ' table.
                                    If 多表模式 Then
                                        记录.TableIndex = 当前表
                                        记录.Title = 当前表 & ResourceStrings.StringTable.GetString(26536) & 记录.RowIndex & ResourceStrings.StringTable.GetString(26536) & 记录.ColumnIndex
                                    End If
                                    If 记录.Title = 上一标题 Then
                                        Continue For
                                    End If
                                    表格 = FindTable(文档, 记录)
                                    If 表格 Is Nothing Then
                                        Continue For
                                    End If
                                    If 记录.Label <> "" Then
                                        单元格 = GetCell(表格, 记录.RowIndex, 记录.ColumnIndex)
                                    Else
                                        单元格 = GetCell(表格, 记录.Offset, 记录.Length)
                                    End If
                                    If 单元格 Is Nothing Then
                                        Continue For
                                    End If
                                    内容 = Trim(单元格.Range.Text)
                                    ' An empty cell, or one holding only the removed text, writes
                                    ' nothing. It does not start a row.
                                    If 内容 = "" Then
                                        Continue For
                                    End If
                                    If 内容 = ResourceStrings.StringTable.GetString(67910) Then
                                        Continue For
                                    End If
                                    ' A new row starts only at the first non-empty value of a
                                    ' table. With 3 tables of which 2 yield values, the document
                                    ' gets 2 rows.
                                    If Not 已写文件名 Then
                                        已写文件名 = True
                                        行号 += 1
                                        CallByName(.Cells(行号, 1), ResourceStrings.StringTable.GetString(21678), CallType.Let, 文件)
                                        CallByName(.Cells(行号, 2), ResourceStrings.StringTable.GetString(21678), CallType.Let, 当前表)
                                    End If
                                    内容 = Replace(内容, ResourceStrings.StringTable.GetString(67910), "")
                                    CallByName(.Cells(行号, 序号 + 3), ResourceStrings.StringTable.GetString(21678), CallType.Let, FormatAsText(内容))
                                Next
                            Next
                            ' When no table gave any value, the document still gets a row holding
                            ' only its path.
                            If 起始行号 = 行号 Then
                                行号 += 1
                                CallByName(.Cells(行号, 1), ResourceStrings.StringTable.GetString(21678), CallType.Let, 文件)
                            End If
                            CType(文档, Word._Document).Close(False)
                        Else
                            ' A document without tables is closed and gets no row at all.
                            CType(文档, Word._Document).Close(False)
                        End If
                    Next
                End With

                '格式设置
                区域 = 工作表.UsedRange
                工作表.Rows.RowHeight = 20
                工作表.Rows.HorizontalAlignment = Microsoft.Office.Core.XlConstants.xlCenter
                CallByName(工作表.Columns(1), ResourceStrings.StringTable.GetString(37132), CallType.Let, Microsoft.Office.Core.XlConstants.xlLeft)
                CallByName(工作表.Cells(1, 1), ResourceStrings.StringTable.GetString(37132), CallType.Let, Microsoft.Office.Core.XlConstants.xlCenter)
                CallByName(工作表.Rows(1), ResourceStrings.StringTable.GetString(12486), CallType.Let, 30)
                CallByName(CallByName(工作表.Rows(1), ResourceStrings.StringTable.GetString(45356), CallType.Get), ResourceStrings.StringTable.GetString(45368), CallType.Let, True)
                CallByName(CallByName(区域.Rows(1), ResourceStrings.StringTable.GetString(17038), CallType.Get), ResourceStrings.StringTable.GetString(68004), CallType.Let, Excel.XlThemeColor.xlThemeColorAccent6)
                CallByName(CallByName(区域.Rows(1), ResourceStrings.StringTable.GetString(17038), CallType.Get), ResourceStrings.StringTable.GetString(68028), CallType.Let, 0.6)
                CallByName(工作表.Columns(1), ResourceStrings.StringTable.GetString(12460), CallType.Let, 35)
                ' Width 0 hides the table-number column in single-table mode.
                CallByName(工作表.Columns(2), ResourceStrings.StringTable.GetString(12460), CallType.Let, IIf(多表模式, 12, 0))
                ExcelExport.AddinGlobals.ExcelApp.ActiveWindow.DisplayGridlines = False
                ' Splitting after row 1 and freezing keeps the header row in view while scrolling.
                ExcelExport.AddinGlobals.ExcelApp.ActiveWindow.SplitRow = 1
                ExcelExport.AddinGlobals.ExcelApp.ActiveWindow.FreezePanes = True
                区域.Borders.LineStyle = Excel.XlLineStyle.xlContinuous
                If Not 多表模式 Then
                    CallByName(工作表.Columns(2), ResourceStrings.StringTable.GetString(68056), CallType.Method)
                End If
                ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
                SetGroupsEnabled(False)
                If Not ExcelExport.AddinGlobals.IsInitialized Then
                    Me.Close()
                End If
                MsgBox(ResourceStrings.StringTable.GetString(68086), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
            Catch ex As Exception
                ' Any Word or Excel failure ends here in ResetState. Its message is shown on this
                ' path.
                AddinGlobals.RestoreExcelState()
                MsgBox(ex.Message, MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(380))
            End Try
        End Sub

    End Class
End Namespace
