Imports System.IO
Imports Microsoft.Office.Interop
Imports ExcelExport

Namespace EXCEL必备工具箱
    Partial Public Class KeyColumnMergeForm
        Inherits System.Windows.Forms.Form

        Private Sub ProcessWorkbooks(sender As Object, e As EventArgs)
            Dim 主工作簿 As Excel.Workbook
            Dim 源工作簿 As Excel.Workbook
            Dim 关键列 As Integer
            Dim 起始行 As Integer
            Dim 保留主表未匹配 As Boolean
            Dim 选择数 As Integer
            Dim 目标表 As Excel.Worksheet
            Dim 源表 As Excel.Worksheet
            Dim 文件路径 As String
            Dim 键值 As String
            Dim 复制行高 As Boolean
            Dim 累计键行 As Dictionary(Of String, String)
            Dim 已用列数 As Integer
            Dim 分组末列 As List(Of Integer)
            Dim 有重复键 As Boolean
            Dim 最大行数 As Integer
            Dim 最大列数 As Integer
            Dim 超出范围 As Boolean
            Dim 序号 As Integer
            Dim 源行数 As Integer
            Dim 源列数 As Integer
            Dim 源数据(,) As Object
            Dim 跳过 As Boolean
            Dim 配对 As List(Of String)
            Dim 需要关闭 As Boolean
            Dim 源键行 As Dictionary(Of String, String)
            Dim 主行号 As String
            Dim 源行号 As String
            Dim 合并数据(,) As Object
            Dim 新键行 As Dictionary(Of String, String)
            Dim 输出数据(,) As Object
            Dim 末行 As Integer
            Dim 输出区域 As Excel.Range
            Dim 已打开名称 As List(Of String)
            Dim 已打开全名 As List(Of String)
            Dim 累计数据(,) As Object
            Dim 标题单元格 As Excel.Range
            Dim 提示 As String
            Dim 拆分() As String
            Dim 行号 As Integer
            Dim 行 As Integer
            Dim 列 As Integer
            Dim 配对序号 As Integer
            Dim 主行 As Integer
            Dim 源行 As Integer
            Dim 分组 As Integer
            Dim 起始列 As Integer

            Try
                If AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                    '没工作簿就新建工作簿并激活
                    AddinGlobals.ExcelApp.Workbooks.Add()
                End If
                主工作簿 = AddinGlobals.ExcelApp.ActiveWorkbook
                源工作簿 = Nothing

                ' A protected structure would block adding a target sheet.
                If GetProtectStructure(主工作簿) Then
                    MsgBox(ResourceStrings.StringTable.GetString(12860), MsgBoxStyle.Critical, GetBoxedInt(380))
                    Exit Sub
                End If

                关键列 = GetSheetNameIndex(DB_comKEY.Text)
                起始行 = CInt(GetDataCountLabel(Me).Text)
                保留主表未匹配 = Not DB_optionNotBL.Checked
                选择数 = 0
                AddinGlobals.WorkbookPaths = Nothing
                AddinGlobals.SheetTitles = Nothing

                Dim 选项窗体 As New OptionSelectionState()
                选项窗体.cWJJ.Checked = ChooseCheckBox.Checked
                选项窗体.Czml.Checked = GetDataActionLabel(Me).Checked
                选项窗体.Option1_Checked = DB_Option1.Checked
                选项窗体.Option2_Checked = GetDataOptionTwo(Me).Checked
                选项窗体.ShowDialog()
                选择数 = 选项窗体.SelectedCount

                ' Zero means nothing was chosen. One sheet gives nothing to merge.
                If 选择数 = 0 Then
                    Exit Sub
                End If
                If 选择数 < 2 Then
                    MsgBox(GetBoxedInt(12918), MsgBoxStyle.Information, GetBoxedInt(380))
                    Me.Activate()
                    Exit Sub
                End If

                ' Suppresses prompts from opening many workbooks. These are restored after the
                ' loop.
                AddinGlobals.ExcelApp.DisplayAlerts = False
                AddinGlobals.ExcelApp.ScreenUpdating = False
                AddinGlobals.ExcelApp.AskToUpdateLinks = False
                SetControlsEnabled(True)
                Me.Activate()
                GetDataProgressBar(Me).Value = 0
                GetDataProgressBar(Me).Maximum = UBound(AddinGlobals.SheetTitles)

                已打开全名 = Validation.ExcelHelper.GetOpenWorkbookNames(True)
                已打开名称 = Validation.ExcelHelper.GetOpenWorkbookNames(False)

                If AddinGlobals.IsWpsHost Then
                    AddinGlobals.ExcelApp.WindowState = Excel.XlWindowState.xlMinimized
                End If

                目标表 = CType(主工作簿.ActiveSheet, Excel.Worksheet)
                源表 = Nothing
                文件路径 = ""
                键值 = ""
                ' If the active sheet fails the check, a new sheet is inserted before the first
                ' sheet and used as the target.
                If Not Validation.ExcelHelper.CheckSheet(目标表, False) Then
                    目标表 = CType(主工作簿.Worksheets.Add(主工作簿.Worksheets(1)), Excel.Worksheet)
                End If
                Validation.ExcelHelper.CheckSheet(目标表, True)

                复制行高 = True
                累计数据 = Nothing
                累计键行 = New Dictionary(Of String, String)
                已用列数 = 0
                分组末列 = New List(Of Integer)
                有重复键 = False
                最大行数 = 目标表.Rows.Count - 起始行
                最大列数 = 目标表.Columns.Count
                超出范围 = False

                ' The selection arrays are 1-based, with index 0 unused. The bar advances even for
                ' skipped entries, so it ends at Maximum.
                For 序号 = 1 To UBound(AddinGlobals.SheetTitles)
                    GetDataProgressBar(Me).Value += 1
                    Application.DoEvents()
                    ' Restores the three application flags before leaving on close.
                    If _isClosing Then
                        If 源工作簿 IsNot Nothing AndAlso Not 已打开全名.Contains(源工作簿.FullName) Then
                            源工作簿.Close(False)
                        End If
                        AddinGlobals.ExcelApp.ScreenUpdating = True
                        AddinGlobals.ExcelApp.DisplayAlerts = True
                        AddinGlobals.ExcelApp.AskToUpdateLinks = True
                        Exit Sub
                    End If

                    文件路径 = AddinGlobals.WorkbookPaths(序号)
                    GetDataTimestampLabel(Me).Text = CStr(GetBoxedInt(12952)) & Path.GetFileName(文件路径) & CStr(GetBoxedInt(12966)) & AddinGlobals.SheetTitles(序号) & CStr(GetBoxedInt(12984))

                    If 已打开全名.Contains(文件路径) Then
                        源工作簿 = AddinGlobals.ExcelApp.Workbooks(Path.GetFileName(文件路径))
                    Else
                        ' A different workbook with the same file name is already open. Excel
                        ' cannot hold two such workbooks, so this entry is skipped.
                        If 已打开名称.Contains(Path.GetFileName(文件路径)) Then
                            MsgBox(ResourceStrings.StringTable.GetString(12990) & Path.GetFileName(文件路径) & CStr(GetBoxedInt(13066)) & 文件路径 & ResourceStrings.StringTable.GetString(13076), MsgBoxStyle.Critical, ResourceStrings.StringTable.GetString(380))
                            Continue For
                        End If
                        Try
                            源工作簿 = AddinGlobals.ExcelApp.Workbooks.Open(文件路径, False)
                        Catch ex As Exception
                            ' Either way the entry is skipped. Only failures whose message lacks
                            ' the resource text are reported.
                            If Not ex.Message.Contains(ResourceStrings.StringTable.GetString(13168)) Then
                                AddinGlobals.ReportError()
                            End If
                            Continue For
                        End Try
                    End If

                    源表 = CType(源工作簿.Sheets(AddinGlobals.SheetTitles(序号)), Excel.Worksheet)
                    ' Toggling TopMost raises the form above Excel again after a workbook opens.
                    Me.TopMost = True
                    Me.Activate()
                    Me.TopMost = False

                    源行数 = Validation.ExcelHelper.GetLastRow(源表, 0)
                    源列数 = Validation.ExcelHelper.GetLastColumn(源表)
                    源数据 = Nothing
                    跳过 = False

                    ' The source needs at least 起始行 rows, or it has no data row to merge.
                    If 源行数 - 起始行 < 0 Then
                        MsgBox(CStr(GetBoxedInt(13208)) & Path.GetFileName(文件路径) & CStr(GetBoxedInt(12966)) & AddinGlobals.SheetTitles(序号) & ResourceStrings.StringTable.GetString(13214), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                        跳过 = True
                    End If

                    If Not 跳过 AndAlso Not 超出范围 Then
                        Try
                            源数据 = 源表.Range(源表.Cells(1, 1), 源表.Cells(源行数, 源列数)).Value
                        Catch ex As Exception
                            跳过 = True
                            ' Error 6 gets a message naming the sheet. Any other error goes to the
                            ' general report.
                            If Err.Number = 6 Then
                                MsgBox(CStr(GetBoxedInt(13208)) & Path.GetFileName(文件路径) & ResourceStrings.StringTable.GetString(12966) & AddinGlobals.SheetTitles(序号) & CStr(GetBoxedInt(12984)) & Validation.ExcelHelper.LoadedValue, MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                            Else
                                AddinGlobals.ReportError()
                            End If
                        End Try
                    End If

                    配对 = New List(Of String)

                    If Not 跳过 AndAlso Not 超出范围 Then
                        TransformCells(源数据)

                        '源表关键列的值及其所在行号
                        源键行 = New Dictionary(Of String, String)
                        For 行号 = 起始行 To 源行数
                            键值 = CStr(源数据(行号, 关键列))
                            ' Rows with an empty key are never indexed. Once a second sheet is
                            ' merged, they do not reach the output.
                            If 键值 <> "" Then
                                ' Duplicate keys keep every row number as a list and flag the
                                ' duplicate for the final message.
                                If 源键行.ContainsKey(键值) Then
                                    有重复键 = True
                                    源键行(键值) = 源键行(键值) & ResourceStrings.StringTable.GetString(12048) & CStr(行号)
                                Else
                                    源键行(键值) = CStr(行号)
                                End If
                            End If
                        Next

                        '复制标题行
                        源表.Range(源表.Cells(1, 1), 源表.Cells(起始行 - 1, 源列数)).Copy(目标表.Range(目标表.Cells(1, 已用列数 + 1), 目标表.Cells(起始行 - 1, 源列数 + 已用列数)))

                        Try
                            ' Row heights come only from the first sheet that is processed. Row
                            ' 起始行 is included because its height is later applied to all data
                            ' rows.
                            If 复制行高 Then
                                For 行 = 1 To 起始行 - 1
                                    CallByName(目标表.Rows(行), ResourceStrings.StringTable.GetString(12486), CallType.Let, CallByName(源表.Rows(行), CStr(GetBoxedInt(12486)), CallType.Get))
                                Next
                                CallByName(目标表.Rows(起始行), CStr(GetBoxedInt(12486)), CallType.Let, CallByName(源表.Rows(起始行), ResourceStrings.StringTable.GetString(12486), CallType.Get))
                            End If

                            '标注数据来源
                            标题单元格 = CType(目标表.Cells(1, 已用列数 + 1), Excel.Range)
                            If 标题单元格.Comment IsNot Nothing Then
                                标题单元格.ClearComments()
                            End If
                            标题单元格.AddComment(CStr(GetBoxedInt(13256)) & CStr(序号) & ResourceStrings.StringTable.GetString(13262) & AddinGlobals.SheetTitles(序号) & ResourceStrings.StringTable.GetString(13286) & 文件路径)
                            标题单元格.Comment.Shape.ScaleWidth(3.0F, Microsoft.Office.Core.MsoTriState.msoFalse, Microsoft.Office.Core.MsoScaleFrom.msoScaleFromTopLeft)
                            标题单元格.Comment.Shape.ScaleHeight(0.7F, Microsoft.Office.Core.MsoTriState.msoFalse, Microsoft.Office.Core.MsoScaleFrom.msoScaleFromTopLeft)
                            标题单元格 = Nothing

                            For 列 = 1 To 源列数
                                CallByName(目标表.Columns(已用列数 + 列), ResourceStrings.StringTable.GetString(12460), CallType.Let, CallByName(源表.Columns(列), ResourceStrings.StringTable.GetString(12460), CallType.Get))
                            Next

                            源表.Range(源表.Cells(起始行, 1), 源表.Cells(起始行, 源列数)).Copy()
                            目标表.Range(目标表.Cells(起始行, 已用列数 + 1), 目标表.Cells(起始行, 源列数 + 已用列数)).PasteSpecial(Excel.XlPasteType.xlPasteFormats, Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                            AddinGlobals.ExcelApp.CutCopyMode = False
                        Catch ex As Exception
                        End Try

                        ' The first sheet read without error becomes the base block. Its range
                        ' array is 1-based, matching the indexing below.
                        If 累计数据 Is Nothing Then
                            累计数据 = 源数据
                            累计键行 = 源键行
                            已用列数 = 源列数
                            分组末列.Add(源列数)
                        Else
                            '按关键列配对行号
                            For Each 键 As String In 累计键行.Keys
                                If 源键行.Keys.Contains(键) Then
                                    ' Keys duplicated on both sides produce every combination. Two
                                    ' accumulated rows times three source rows give six output
                                    ' rows.
                                    For Each 主行号 In 累计键行(键).Split(","c)
                                        For Each 源行号 In 源键行(键).Split(","c)
                                            ' Pairs are capped at 最大行数 so the last output row is
                                            ' the sheet's last row. Exit For leaves only the
                                            ' innermost loop, and the check at 268 ends the key
                                            ' loop. Once 超出范围 is set, every later sheet is
                                            ' skipped.
                                            If GetListCount(配对) > 最大行数 - 1 Then
                                                超出范围 = True
                                                Exit For
                                            End If
                                            配对.Add(主行号 & ResourceStrings.StringTable.GetString(12048) & 源行号)
                                        Next
                                    Next
                                ElseIf 保留主表未匹配 Then
                                    For Each 主行号 In 累计键行(键).Split(","c)
                                        If GetListCount(配对) > 最大行数 - 1 Then
                                            超出范围 = True
                                            Exit For
                                        End If
                                        配对.Add(主行号 & CStr(GetBoxedInt(12048)))
                                    Next
                                End If
                                If 超出范围 Then Exit For
                            Next

                            If 保留主表未匹配 AndAlso Not 超出范围 Then
                                For Each 源键 As String In 源键行.Keys
                                    If Not 累计键行.Keys.Contains(源键) Then
                                        For Each 源行号 In 源键行(源键).Split(","c)
                                            If 配对.Count > 最大行数 - 1 Then
                                                超出范围 = True
                                                Exit For
                                            End If
                                            配对.Add(CStr(GetBoxedInt(12048)) & 源行号)
                                        Next
                                    End If
                                    If 超出范围 Then Exit For
                                Next
                            End If

                            ' Checked after pairing. On overflow the pairs are discarded and this
                            ' source is not merged.
                            If 已用列数 + 源列数 > 最大列数 Then
                                超出范围 = True
                            End If

                            If Not 超出范围 Then
                                ' Row index equals output row. Pair 0 lands on row 起始行, and header
                                ' rows and index 0 stay empty. Example: 起始行 = 3 and 4 pairs give
                                ' rows 0..6, with data in 3..6.
                                ReDim 合并数据(配对.Count + 起始行 - 1, 已用列数 + 源列数)

                                For 配对序号 = 0 To GetListCount(配对) - 1
                                    拆分 = 配对(配对序号).Split(","c)
                                    主行 = CInt(Val(拆分(0)))
                                    源行 = CInt(Val(拆分(1)))
                                    ' Pairs are built as "accumulated,source". Val of an empty
                                    ' side gives 0, which means no row on that side, so those
                                    ' cells stay Nothing. The split on a comma needs the separator
                                    ' used in the pairs and row lists to be that same character.
                                    If 主行 <> 0 Then
                                        For 列 = 1 To 已用列数
                                            合并数据(配对序号 + 起始行, 列) = 累计数据(主行, 列)
                                        Next
                                    End If
                                    If 源行 <> 0 Then
                                        For 列 = 已用列数 + 1 To 已用列数 + 源列数
                                            合并数据(配对序号 + 起始行, 列) = 源数据(源行, 列 - 已用列数)
                                            ' With more than two sheets, a row found only in this
                                            ' source gets its key copied into column 关键列 of the
                                            ' base block. The key index rebuilt below reads only
                                            ' that column, so without the copy the row would drop
                                            ' out at the next merge. With two sheets there is no
                                            ' next merge.
                                            If 选择数 > 2 AndAlso 列 = 已用列数 + 关键列 Then
                                                If 合并数据(配对序号 + 起始行, 列 - 已用列数) Is Nothing Then
                                                    合并数据(配对序号 + 起始行, 列 - 已用列数) = 源数据(源行, 列 - 已用列数)
                                                End If
                                            End If
                                        Next
                                    End If
                                Next

                                累计数据 = 合并数据

                                新键行 = New Dictionary(Of String, String)
                                ' Rekeys on the merged rows so the next source pairs against the
                                ' combined result. The key is always read from the first block's
                                ' key column. Duplicates here do not set 有重复键.
                                For 行号 = 起始行 To GetListCount(配对) + 起始行 - 1
                                    键值 = CStr(累计数据(行号, 关键列))
                                    If 键值 <> "" Then
                                        If 新键行.ContainsKey(键值) Then
                                            新键行(键值) = 新键行(键值) & ResourceStrings.StringTable.GetString(12048) & CStr(行号)
                                        Else
                                            新键行(键值) = CStr(行号)
                                        End If
                                    End If
                                Next
                                累计键行 = 新键行
                                已用列数 = 已用列数 + 源列数
                                分组末列.Add(已用列数)
                            End If
                        End If

                        复制行高 = False
                    End If

                    需要关闭 = False
                    ' The workbook stays open while the next entry names the same file, so
                    ' consecutive sheets of one file share a single open.
                    If 序号 >= UBound(AddinGlobals.SheetTitles) Then
                        需要关闭 = True
                    ElseIf 文件路径 <> AddinGlobals.WorkbookPaths(序号 + 1) Then
                        需要关闭 = True
                    End If
                    If 需要关闭 Then
                        ' Workbooks that were open before the command are never closed here.
                        If Not 已打开全名.Contains(源工作簿.FullName) Then
                            源工作簿.Close(False)
                            源工作簿 = Nothing
                        End If
                    End If
                Next

                If 累计数据 IsNot Nothing Then
                    ' Drops the header rows and the unused column 0. Example: upper bounds (6, 9)
                    ' with 起始行 = 3 give a 4 × 9 zero-based array, and 末行 = 3 + 1 + 2 = 6.
                    ReDim 输出数据(UBound(累计数据, 1) - 起始行, UBound(累计数据, 2) - 1)
                    For 行 = 0 To UBound(累计数据, 1) - 起始行
                        For 列 = 0 To UBound(累计数据, 2) - 1
                            输出数据(行, 列) = 累计数据(行 + 起始行, 列 + 1)
                        Next
                    Next

                    末行 = UBound(输出数据, 1) + 1 + (起始行 - 1)
                    输出区域 = 目标表.Range(目标表.Cells(起始行, 1), 目标表.Cells(末行, 已用列数))
                    输出区域.Value = 输出数据

                    Try
                        ' The paste below relies on what this call leaves on the clipboard.
                        ' Failures in this block are swallowed and leave the output rows
                        ' unformatted.
                        CallByName(目标表.Rows(起始行), ResourceStrings.StringTable.GetString(13302), CallType.Method)
                        With CType(目标表.Rows(起始行 & CStr(GetBoxedInt(8970)) & 末行), Excel.Range)
                            .PasteSpecial(Excel.XlPasteType.xlPasteFormats, Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                            .RowHeight = CallByName(目标表.Rows(起始行), CStr(GetBoxedInt(13314)), CallType.Get)
                        End With
                        AddinGlobals.ExcelApp.CutCopyMode = False
                    Catch ex As Exception
                    End Try

                    输出区域.Borders.LineStyle = Excel.XlLineStyle.xlContinuous

                    '每个来源加粗外框
                    For 分组 = 0 To 分组末列.Count - 1
                        起始列 = 1
                        If 分组 > 0 Then
                            起始列 = 分组末列(分组 - 1) + 1
                        End If
                        ' Each box runs from the group's first column to the last used column, so
                        ' the boxes nest. Only the left edges separate the sources.
                        With 目标表.Range(目标表.Cells(1, 起始列), 目标表.Cells(末行, 已用列数))
                            With .Borders(Excel.XlBordersIndex.xlEdgeTop)
                                .Weight = Excel.XlBorderWeight.xlMedium
                                .LineStyle = Excel.XlLineStyle.xlContinuous
                            End With
                            With .Borders(Excel.XlBordersIndex.xlEdgeBottom)
                                .Weight = Excel.XlBorderWeight.xlMedium
                                .LineStyle = Excel.XlLineStyle.xlContinuous
                            End With
                            With .Borders(Excel.XlBordersIndex.xlEdgeLeft)
                                .Weight = Excel.XlBorderWeight.xlMedium
                                .LineStyle = Excel.XlLineStyle.xlContinuous
                            End With
                            With .Borders(Excel.XlBordersIndex.xlEdgeRight)
                                .Weight = Excel.XlBorderWeight.xlMedium
                                .LineStyle = Excel.XlLineStyle.xlContinuous
                            End With
                        End With
                    Next

                    ActivateWorkbook(主工作簿)
                    ActivateWorksheet(目标表)
                    AddinGlobals.ExcelApp.ActiveWindow.DisplayGridlines = False
                    ' The split moves down one row when docked.
                    SetSplitRow(AddinGlobals.ExcelApp.ActiveWindow, CInt(起始行 - 1 + IIf(AddinGlobals.IsWpsHost, 1, 0)))
                    SetFreezePanes(AddinGlobals.ExcelApp.ActiveWindow, True)

                    Try
                        CallByName(目标表.Cells(起始行, 1), ResourceStrings.StringTable.GetString(13336), CallType.Method)
                    Catch ex As Exception
                    End Try

                    ' Renaming fails if the name is taken. The sheet then keeps its current name.
                    Try
                        目标表.Name = ResourceStrings.StringTable.GetString(13352)
                    Catch ex As Exception
                    End Try
                End If

                If AddinGlobals.IsWpsHost Then
                    AddinGlobals.ExcelApp.WindowState = Excel.XlWindowState.xlMaximized
                End If
                AddinGlobals.ExcelApp.ScreenUpdating = True
                AddinGlobals.ExcelApp.AskToUpdateLinks = True
                AddinGlobals.ExcelApp.DisplayAlerts = True
                AddinGlobals.WorkbookPaths = Nothing
                AddinGlobals.SheetTitles = Nothing
                SetControlsEnabled(False)

                提示 = ResourceStrings.StringTable.GetString(13364)
                ' Duplicate keys make overflow likelier, so they get their own message.
                If 超出范围 Then
                    If 有重复键 Then
                        提示 = ResourceStrings.StringTable.GetString(13392)
                    Else
                        提示 = ResourceStrings.StringTable.GetString(13472)
                    End If
                End If
                Me.Show()
                MsgBox(提示, MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxSetForeground, GetBoxedInt(380))
            Catch ex As Exception
                If 源工作簿 IsNot Nothing AndAlso Not 已打开全名.Contains(源工作簿.FullName) Then
                    源工作簿.Close(False)
                End If
                If AddinGlobals.IsWpsHost Then
                    AddinGlobals.ExcelApp.WindowState = Excel.XlWindowState.xlMaximized
                End If
                AddinGlobals.ExcelApp.AskToUpdateLinks = True
                RunStartup()
            End Try
        End Sub
    End Class
End Namespace
