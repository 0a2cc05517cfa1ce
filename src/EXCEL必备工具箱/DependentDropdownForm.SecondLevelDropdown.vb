' Builds a two-level dependent dropdown from a source table: row 1 of `_sourceRange` feeds the
' first cell's list, and the rest of the table feeds the second cell's list. `二级下拉菜单` checks both
' ranges and cuts the target down to two cells, stacked or side by side per `chkVertical`. It then
' derives a sheet or workbook prefix when the source lives elsewhere and applies list validation
' to both target cells. `BuildLookupText` wraps each source reference when the cross-location flag
' is set, and `OnSelectRangeClick` hands `_sourceRange` and `txtSourceRange` to the add-in's range
' picker.
Imports Microsoft.Office.Interop
Imports Microsoft.VisualBasic.CompilerServices

Namespace EXCEL必备工具箱
Partial Public Class DependentDropdownForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Source table; its top-left cell supplies the first cell's starting value, and column 1 below
    ''' row 1 is also read, so it needs at least two rows.
    ''' </summary>
    Private _sourceRange As Excel.Range
    ''' <summary>
    ''' Target cells: cell 1 receives the first-level list and cell 2 the dependent list; a larger
    ''' selection is trimmed to two cells.
    ''' </summary>
    Private _selectedRange As Excel.Range

    ''' <summary>
    ''' Checked means the two target cells are stacked vertically; unchecked means they sit side by
    ''' side.
    ''' </summary>
    Friend WithEvents chkVertical As CheckBox
    Friend WithEvents txtSourceRange As TextBox

    Private Sub 二级下拉菜单()
        Dim 工作簿, 下拉菜单工作簿 As Excel.Workbook
        Dim 菜单名 As String
        Dim 无效单元格 As Boolean
        Dim 名称1, 名称2, 引用公式1, 引用公式2, 引用公式3, 引用公式4, 行公式菜单1 As String
        Try
            行公式菜单1 = ""
            菜单名 = ""
            无效单元格 = False

            ''检查源数据区域
            If _sourceRange Is Nothing Then
                MsgBox(ResourceStrings.StringTable.GetString(43494), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                Exit Sub
            End If

            ' A single-row source exits here, because there must be a header row plus at least one
            ' data row below it.
            If _sourceRange.Rows.Count < 2 Then
                MsgBox(ResourceStrings.StringTable.GetString(44156), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                Exit Sub
            End If

            名称1 = CStr(Validation.ExcelHelper.ReadCellValue(CallByName(_sourceRange.Cells(1), ResourceStrings.StringTable.GetString(21678), CallType.Get), False, False))
            ' `名称1` is also written into target cell 1 later, so an empty top-left cell would
            ' leave the first dropdown with no starting value.
            If 名称1 = "" Then
                MsgBox(ResourceStrings.StringTable.GetString(44180), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                Exit Sub
            End If

            ' The second-level reference is anchored at row 2, column 1 of the source, so that
            ' cell must hold a value.
            If CStr(Validation.ExcelHelper.ReadCellValue(CallByName(_sourceRange.Cells(2, 1), ResourceStrings.StringTable.GetString(21678), CallType.Get), False, False)) = "" Then
                MsgBox(ResourceStrings.StringTable.GetString(44220), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                Exit Sub
            End If

            ''检查选择的单元格
            If _selectedRange Is Nothing Then
                MsgBox(ResourceStrings.StringTable.GetString(43522), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                Exit Sub
            End If

            ''获取选择的单元格区域等
            Dim 工作表 As Excel.Worksheet = _selectedRange.Parent
            工作簿 = 工作表.Parent
            下拉菜单工作簿 = CallByName(_sourceRange.Parent, ResourceStrings.StringTable.GetString(43554), CallType.Get)

            ' `Resize` keeps the top-left cell of the selection: a B2:D4 selection becomes B2:B3
            ' in vertical mode and B2:C2 in horizontal mode.
            If chkVertical.Checked Then
                If _selectedRange.Cells.Count < 2 Then
                    MsgBox(ResourceStrings.StringTable.GetString(44268) & EJ_MB.Text & ResourceStrings.StringTable.GetString(44304), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                ElseIf _selectedRange.Cells.Count > 2 Then
                    MsgBox(ResourceStrings.StringTable.GetString(44364), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    _selectedRange = _selectedRange.Resize(2, 1)
                End If
            Else
                If _selectedRange.Cells.Count < 2 Then
                    MsgBox(ResourceStrings.StringTable.GetString(44268) & CStr(SelectedCellCount) & ResourceStrings.StringTable.GetString(44458), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Exit Sub
                ElseIf _selectedRange.Cells.Count > 2 Then
                    MsgBox(ResourceStrings.StringTable.GetString(44518), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    _selectedRange = _selectedRange.Resize(1, 2)
                End If
            End If

            ''源数据在其他工作簿时
            If Not 工作簿.Equals(下拉菜单工作簿) Then
                无效单元格 = True
                菜单名 = ResourceStrings.StringTable.GetString(43570) & 下拉菜单工作簿.Name & ResourceStrings.StringTable.GetString(21486)
                工作簿.Activate()
            End If

            ''源数据在其他工作表时
            If Not 工作表.Equals(_sourceRange.Parent) Then
                行公式菜单1 = CStr(CallByName(_sourceRange.Parent, ResourceStrings.StringTable.GetString(43576), CallType.Get))
                ' Besides a source in another workbook, the wrap flag is also set here, but only
                ' when IsWpsHost is false and ExcelVersion is exactly 12.
                If Not ExcelExport.AddinGlobals.IsWpsHost Then
                    If ExcelExport.AddinGlobals.ExcelVersion = 12 Then
                        无效单元格 = True
                    End If
                End If
                ' Activating the target sheet here, and the target workbook above, lets the
                ' `Select` call below act on a range that is in the active window.
                DirectCast(工作表, Excel._Worksheet).Activate()
            End If

            _selectedRange.Select()

            名称2 = 菜单名 & 行公式菜单1
            ' When the source shares the target's sheet, `行公式菜单1` stays empty and `名称2` is just
            ' `菜单名`, which is also empty when both share a workbook, so the references carry no
            ' prefix.
            If 行公式菜单1 <> "" Then
                名称2 = ResourceStrings.StringTable.GetString(21076) & 菜单名 & 行公式菜单1 & ResourceStrings.StringTable.GetString(43588)
            End If

            引用公式1 = CStr(BuildLookupText(无效单元格, CStr(名称2 & CallByName(_sourceRange.Cells(2, 1), ResourceStrings.StringTable.GetString(44612), CallType.Get, True, True))))
            引用公式2 = CStr(CallByName(_selectedRange.Cells(1), ResourceStrings.StringTable.GetString(44612), CallType.Get, False, False))
            引用公式3 = CStr(BuildLookupText(无效单元格, CStr(名称2 & CallByName(_sourceRange.Rows(1), ResourceStrings.StringTable.GetString(44612), CallType.Get, True, True))))
            引用公式4 = CStr(BuildLookupText(无效单元格, CStr(名称2 & CallByName(_sourceRange.Columns(1), ResourceStrings.StringTable.GetString(44612), CallType.Get, True, True))))

            ''设置一级下拉菜单
            CallByName(_selectedRange.Cells(1), ResourceStrings.StringTable.GetString(44630), CallType.Let, 名称1)
            ' The source references are read with `True, True` arguments and the target cell with
            ' `False, False`, so `引用公式2` differs from the other three in those property arguments.
            Dim 验证1 As Object = CallByName(_selectedRange.Cells(1), ResourceStrings.StringTable.GetString(44644), CallType.Get)
            ' A parameterless method is invoked on cell 1's validation object before the new list
            ' rule is added.
            CallByName(验证1, ResourceStrings.StringTable.GetString(38084), CallType.Method)
            ' Adds a list rule whose formula text is a fixed prefix followed by `引用公式3`, the
            ' source's first-row reference; the last three values are passed by name.
            NewLateBinding.LateCall(验证1, Nothing, ResourceStrings.StringTable.GetString(8340), New Object() {Excel.XlDVType.xlValidateList, Excel.XlFormatConditionOperator.xlBetween, ResourceStrings.StringTable.GetString(43628) & 引用公式3}, New String() {ResourceStrings.StringTable.GetString(8226), ResourceStrings.StringTable.GetString(44668), ResourceStrings.StringTable.GetString(44688)}, Nothing, Nothing, True)

            ''设置二级下拉菜单
            Dim 验证公式 As String = ResourceStrings.StringTable.GetString(44708) & 引用公式1 & ResourceStrings.StringTable.GetString(44726) & 引用公式2 & ResourceStrings.StringTable.GetString(12048) & 引用公式3 & ResourceStrings.StringTable.GetString(44746) & 引用公式4 & ResourceStrings.StringTable.GetString(44726) & 引用公式2 & ResourceStrings.StringTable.GetString(12048) & 引用公式3 & ResourceStrings.StringTable.GetString(44790)
            ' `验证公式` uses the pieces in the order 1, 2, 3, 4, 2, 3, so cell 2's list depends on
            ' the value chosen in cell 1 through `引用公式2`.
            Dim 验证2 As Object = CallByName(_selectedRange.Cells(2), ResourceStrings.StringTable.GetString(44644), CallType.Get)
            CallByName(验证2, ResourceStrings.StringTable.GetString(38084), CallType.Method)
            NewLateBinding.LateCall(验证2, Nothing, ResourceStrings.StringTable.GetString(8340), New Object() {Excel.XlDVType.xlValidateList, Excel.XlFormatConditionOperator.xlBetween, ResourceStrings.StringTable.GetString(43628) & 验证公式}, New String() {ResourceStrings.StringTable.GetString(8226), ResourceStrings.StringTable.GetString(44668), ResourceStrings.StringTable.GetString(44688)}, Nothing, Nothing, True)

            ' The form closes only when the add-in reports that it is not initialized, and the
            ' success message still follows.
            If Not ExcelExport.AddinGlobals.IsInitialized Then
                Me.Close()
            End If

            ' Reports the trimmed target as an A1 address without `$` signs, for example B2:B3.
            MsgBox(_selectedRange.Address(False, False, Excel.XlReferenceStyle.xlA1) & ResourceStrings.StringTable.GetString(44814), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))

        Catch ex As Exception
            ' Any failure goes to the add-in's error reporter; a rule already applied to cell 1
            ' stays in place if cell 2's step throws.
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

    ''' <summary>
    ''' Returns the formula unchanged when `wrap` is False, otherwise wraps it between two fixed
    ''' strings; the result is a String boxed as Object, which callers convert with `CStr`.
    ''' </summary>
    Private Function BuildLookupText(ByVal wrap As Boolean, ByVal formula As String) As Object
        Dim result As String = formula

        ' An exception here is swallowed, and the unwrapped formula is returned instead.
        Try
            If wrap Then
                result = ResourceStrings.StringTable.GetString(43596) & formula & ResourceStrings.StringTable.GetString(43620)
            End If

        Catch ex As Exception
        End Try

        Return result

    End Function

    Private Sub OnSelectRangeClick(ByVal sender As Object, ByVal e As EventArgs)
        ' Passes the source field, the text box, a prompt string, the value 4 and False to the
        ' shared picker; `二级下拉菜单` exits early while `_sourceRange` is still Nothing.
        ExcelExport.AddinGlobals.选定区域(Me, txtSourceRange, _sourceRange, ResourceStrings.StringTable.GetString(43470), 4, False)
    End Sub

End Class
End Namespace
