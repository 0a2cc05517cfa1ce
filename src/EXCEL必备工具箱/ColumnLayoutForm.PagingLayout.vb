Imports Microsoft.VisualBasic.CompilerServices
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
    Partial Public Class ColumnLayoutForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Lays rows 起始行 to 终止行 of the active sheet out in 栏数 side-by-side groups, each 列数 columns
        ''' wide and 每栏行数 rows deep per page.
        ''' </summary>
        Private Sub RunPagingLayout(a As Object, b As EventArgs)
            Dim 总行数, 总列数, 栏数, 列数, 每栏行数, 起始行, 终止行, 页数 As Integer
            Dim 表头行数, 块起始行, 块终止行, 目标行, 目标列, 列号, 分页行 As Integer
            Dim i, j As Integer
            Dim 原表名, 数据地址 As String
            Dim 表 As Excel.Application
            Dim 条件格式 As Object
            Try
                If ExcelExport.AddinGlobals.ExcelApp.Workbooks.Count = 0 Then Exit Sub
                ' CType throws when the active sheet is not a worksheet, such as a chart sheet.
                Dim 工作表 As Excel.Worksheet = CType(ExcelExport.AddinGlobals.ExcelApp.ActiveSheet, Excel.Worksheet)
                总行数 = 工作表.Cells.Rows.Count
                总列数 = GetColumnCount(工作表.Cells.Columns)
                栏数 = CInt(YL_MYLS.Text)
                列数 = CInt(MinLengthBox.Text)
                每栏行数 = CInt(YL_每栏行数.Text)
                起始行 = CInt(YL_起始行.Text)
                终止行 = CInt(YL_LastH.Text)
                ' All groups side by side, 栏数 × 列数 columns, must fit within the sheet's column
                ' count.
                If 栏数 * 列数 > 总列数 Then
                    MsgBox(StringResources.StringResources.GetString(533078), MsgBoxStyle.OkOnly, StringResources.StringResources.GetString(533116))
                    Exit Sub
                End If
                ' This uses integer division. On a 1,048,576-row sheet, the group rows plus header
                ' rows may be at most 524,288.
                If 每栏行数 + (起始行 - 1) > 总行数 \ 2 Then
                    MsgBox(StringResources.StringResources.GetString(533128), MsgBoxStyle.OkOnly, StringResources.StringResources.GetString(533116))
                    Exit Sub
                End If
                If 起始行 < 1 Or 起始行 > 总行数 Then
                    MsgBox(GetResourceText(533160), MsgBoxStyle.OkOnly, StringResources.StringResources.GetString(533116))
                    Exit Sub
                End If
                ' The page count follows these checks. For example, 100 data rows with 20 rows per
                ' group and 3 groups give 100 \ 60 + 1 = 2, and 120 rows give 3. A zero group size
                ' raises DivideByZeroException, which the outer Catch reports.
                If 终止行 > 总行数 Then
                    MsgBox(StringResources.StringResources.GetString(533190), MsgBoxStyle.OkOnly, StringResources.StringResources.GetString(533116))
                    Exit Sub
                End If
                页数 = (终止行 - 起始行 + 1) \ (每栏行数 * 栏数) + 1
                表 = ExcelExport.AddinGlobals.ExcelApp
                '已处理过的表在第一个单元格的条件格式中留有标记
                If CallByName(CallByName(表.Cells(1), StringResources.StringResources.GetString(132600), CallType.Get), StringResources.StringResources.GetString(8212), CallType.Get) = 2 Then
                    ' Errors while reading the mark are ignored and processing goes ahead.
                    Try
                        ' The compared value must stay equal to the first value written to this
                        ' cell's conditional format at the end of this method, or processed sheets
                        ' are no longer recognised.
                        If CallByName(CallByName(表.Cells(1), StringResources.StringResources.GetString(132600), CallType.Get, 1), StringResources.StringResources.GetString(44688), CallType.Get) = GetResourceText(533224) Then
                            ' Answering No exits before the form is hidden or the sheet is
                            ' changed.
                            If MsgBox(StringResources.StringResources.GetString(533238), MsgBoxStyle.YesNo Or MsgBoxStyle.Information Or MsgBoxStyle.DefaultButton2, StringResources.StringResources.GetString(380)) = MsgBoxResult.No Then Exit Sub
                        End If
                    Catch ex As Exception
                    End Try
                End If
                Me.Hide()
                表.ScreenUpdating = False
                ' The sheet name and source address are taken before the call below, so the
                ' original sheet can still be reached by name afterwards. Rows 2–101 with 3
                ' columns give "$A$2:$C$101".
                If YL_新增工作表.Checked Then
                    原表名 = CStr(CallByName(表.ActiveSheet, StringResources.StringResources.GetString(8238), CallType.Get))
                    数据地址 = 表.Range(表.Cells(起始行, 1), 表.Cells(终止行, 列数)).Address(, , Excel.XlReferenceStyle.xlA1)
                    NewLateBinding.LateCall(表.ActiveSheet, Nothing, StringResources.StringResources.GetString(13302), New Object() {表.ActiveSheet}, New String() {CStr(GetResourceText(110776))}, Nothing, Nothing, True)
                    If YL_剪切.Checked Then
                        CallByName(CallByName(表.Sheets(原表名), CStr(GetResourceText(8906)), CallType.Get, 数据地址), CStr(GetResourceText(13302)), CallType.Method)
                        CallByName(CallByName(表.ActiveSheet, StringResources.StringResources.GetString(8906), CallType.Get, 数据地址), StringResources.StringResources.GetString(13336), CallType.Method)
                        NewLateBinding.LateCall(表.ActiveSheet, Nothing, StringResources.StringResources.GetString(38148), New Object() {True}, New String() {CStr(GetResourceText(50020))}, Nothing, Nothing, True)
                    End If
                End If
                表.ActiveWindow.DisplayZeros = False
                AddinGlobals.SetDisplayGridlines(表.ActiveWindow, False)
                If YL_复制.Checked And YL_清除公式.Checked Then
                    表.Cells.Copy()
                    表.Cells.PasteSpecial(Excel.XlPasteType.xlPasteValues, Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                End If
                '把各块数据移到右侧分栏
                For i = 1 To 页数
                    块起始行 = 起始行 + 每栏行数 * i
                    块终止行 = 块起始行 + 每栏行数 - 1
                    ' Every block is taken from the same row 块起始行. After a block is moved to
                    ' column group j, its rows are deleted and the next block shifts up into
                    ' place. For example, with 起始行 2, 每栏行数 20 and 列数 3, rows 22–41 go to D2 and
                    ' are deleted, and the next 20 rows go to G2.
                    For j = 1 To 栏数 - 1
                        目标行 = 块起始行 - 每栏行数
                        目标列 = 列数 * j + 1
                        ' Copying leaves the source cells in place, but the source rows are
                        ' deleted afterwards either way.
                        If YL_剪切.Checked Or Not YL_复制.Checked Then
                            表.Range(表.Cells(块起始行, 1), 表.Cells(块终止行, 列数)).Cut(表.Cells(目标行, 目标列))
                        Else
                            表.Range(表.Cells(块起始行, 1), 表.Cells(块终止行, 列数)).Copy(表.Cells(目标行, 目标列))
                        End If
                        表.Range(表.Rows(块起始行), 表.Rows(块终止行)).Delete()
                    Next
                Next
                ' Cells(2) counts along row 1, so it is B1, not A2. The same holds in the header
                ' copy below.
                If 起始行 > 2 And Len(Trim(CStr(CallByName(表.Cells(2), CStr(GetResourceText(21678)), CallType.Get)))) = 0 Then
                    表.Range(表.Cells(1, 2), 表.Cells(1, 列数 * 栏数)).HorizontalAlignment = CallByName(表.Cells(1), StringResources.StringResources.GetString(37132), CallType.Get)
                End If
                '复制列宽
                For i = 0 To 栏数 - 1
                    For 列号 = 1 To 列数
                        CallByName(表.Columns(列号 + 列数 * i), CStr(GetResourceText(12460)), CallType.Let, CallByName(表.Columns(列号), CStr(GetResourceText(12460)), CallType.Get))
                    Next
                Next
                '复制表头到各栏
                表头行数 = 起始行 - 1
                If 起始行 = 2 Then
                    表.Range(表.Cells(1, 1), 表.Cells(1, 列数)).Copy(表.Range(表.Cells(1, 列数 + 1), 表.Cells(1, 列数 * 栏数)))
                ElseIf 起始行 > 2 Then
                    ' When B1 is empty or there is only one column, row 1 is left as is and only
                    ' rows 2 to 表头行数 are repeated.
                    If Len(Trim(CStr(CallByName(表.Cells(2), StringResources.StringResources.GetString(21678), CallType.Get)))) > 0 And 列数 > 1 Then
                        表.Range(表.Cells(1, 1), 表.Cells(表头行数, 列数)).Copy(表.Range(表.Cells(1, 列数 + 1), 表.Cells(表头行数, 列数 * 栏数)))
                    Else
                        表.Range(表.Cells(2, 1), 表.Cells(表头行数, 列数)).Copy(表.Range(表.Cells(2, 列数 + 1), 表.Cells(表头行数, 列数 * 栏数)))
                    End If
                End If
                表头行数 = 起始行 - 1
                If YL_每页独立表头.Checked And 起始行 > 1 Then
                    CallByName(CallByName(表.ActiveSheet, StringResources.StringResources.GetString(132538), CallType.Get), StringResources.StringResources.GetString(132560), CallType.Let, "")
                    CallByName(CallByName(表.ActiveSheet, StringResources.StringResources.GetString(132538), CallType.Get), StringResources.StringResources.GetString(133038), CallType.Let, "")
                    For i = 1 To 页数 - 1
                        表.Range(表.Rows(1), 表.Rows(表头行数)).Copy()
                        ' The target row (表头行数 + 每栏行数) * i + 1 counts the header rows already
                        ' repeated on earlier pages. With 1 header row and 20 rows per group, i =
                        ' 1 gives row 22 and i = 2 gives row 43.
                        NewLateBinding.LateCall(表.Rows((表头行数 + 每栏行数) * i + 1), Nothing, StringResources.StringResources.GetString(124172), New Object() {Excel.XlDirection.xlDown}, New String() {StringResources.StringResources.GetString(197916)}, Nothing, Nothing, True)
                    Next
                End If
                If YL_缩放.Checked Then
                    CallByName(CallByName(表.ActiveSheet, CStr(GetResourceText(132538)), CallType.Get), CStr(GetResourceText(132872)), CallType.Let, False)
                    CallByName(CallByName(表.ActiveSheet, StringResources.StringResources.GetString(132538), CallType.Get), StringResources.StringResources.GetString(533332), CallType.Let, 1)
                    CallByName(CallByName(表.ActiveSheet, StringResources.StringResources.GetString(132538), CallType.Get), CStr(GetResourceText(533364)), CallType.Let, False)
                End If
                If YL_分页符.Checked Then
                    For i = 1 To 页数 - 1
                        ' With a header on every page, each page spans 表头行数 + 每栏行数 rows. Otherwise
                        ' only the first header comes before the data. With 1 header row and 20
                        ' rows, the break before page 3 is row 43 or row 42.
                        If YL_分页含表头.Checked Then
                            分页行 = (表头行数 + 每栏行数) * i + 1
                        Else
                            分页行 = 表头行数 + 每栏行数 * i + 1
                        End If
                        NewLateBinding.LateCall(CallByName(表.ActiveSheet, StringResources.StringResources.GetString(133208), CallType.Get), Nothing, StringResources.StringResources.GetString(8340), New Object() {表.Cells(分页行, 1)}, New String() {CStr(GetResourceText(133022))}, Nothing, Nothing, True)
                    Next
                End If
                '在第一个单元格的条件格式中记下处理参数
                If 起始行 > 1 Then
                    条件格式 = CallByName(表.Cells(1), StringResources.StringResources.GetString(132600), CallType.Get)
                    CallByName(条件格式, StringResources.StringResources.GetString(38084), CallType.Method)
                    NewLateBinding.LateCall(条件格式, Nothing, CStr(GetResourceText(8340)), New Object() {Excel.XlFormatConditionType.xlCellValue, Excel.XlFormatConditionOperator.xlBetween, StringResources.StringResources.GetString(533224), CStr(页数)}, New String() {CStr(GetResourceText(8226)), StringResources.StringResources.GetString(44668), StringResources.StringResources.GetString(44688), StringResources.StringResources.GetString(132636)}, Nothing, Nothing, True)
                    NewLateBinding.LateCall(条件格式, Nothing, StringResources.StringResources.GetString(8340), New Object() {Excel.XlFormatConditionType.xlCellValue, Excel.XlFormatConditionOperator.xlBetween, CStr(起始行 - 1), CStr(每栏行数)}, New String() {CStr(GetResourceText(8226)), StringResources.StringResources.GetString(44668), StringResources.StringResources.GetString(44688), StringResources.StringResources.GetString(132636)}, Nothing, Nothing, True)
                    条件格式 = Nothing
                End If
                表.ScreenUpdating = True
                CallByName(表.Cells(1, 1), StringResources.StringResources.GetString(13336), CallType.Method)
                表.CutCopyMode = False
                If YL_打印预览.CheckState = CheckState.Checked Then
                    表.ActiveWindow.SelectedSheets.PrintPreview()
                End If
                ' Otherwise the form stays hidden rather than closed.
                If Not ExcelExport.AddinGlobals.IsInitialized Then
                    Me.Close()
                End If
                表 = Nothing
            Catch ex As Exception
                ' Non-numeric text in the input boxes makes CInt throw, and that error also ends
                ' up here. The form may have been hidden above, so it is shown again.
                ReportError()
                Me.Show()
            End Try
        End Sub
    End Class
End Namespace
