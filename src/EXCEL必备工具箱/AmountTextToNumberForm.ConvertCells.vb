Imports System.Data
Imports System.Text
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Public Class AmountTextToNumberForm
    Inherits System.Windows.Forms.Form

    Private 是否中止 As Boolean

    Private Sub 开始转换_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If ExcelExport.AddinGlobals.ExcelApp.Workbooks.Count = 0 Then
                MsgBox(GetResourceString(100494), MsgBoxStyle.Information, GetResourceString(380))
                Exit Sub
            End If
            Dim 选中表格 As Excel.Range = CType(ExcelExport.AddinGlobals.ExcelApp.ActiveSheet, Excel.Worksheet).UsedRange
            If Fw2.Checked Then
                If TypeName(ExcelExport.AddinGlobals.ExcelApp.Selection) <> ResourceStrings.StringTable.GetString(8906) Then
                    MsgBox(GetResourceString(100526), MsgBoxStyle.Information, GetResourceString(380))
                    Exit Sub
                End If
            End If
            If Fw2.Checked Then
                选中表格 = ExcelExport.AddinGlobals.ExcelApp.Intersect(选中表格, CType(ExcelExport.AddinGlobals.ExcelApp.Selection, Excel.Range))
            End If
            If 选中表格 Is Nothing OrElse (选中表格.Address = CStr(GetResourceString(49302)) AndAlso 选中表格.Value Is Nothing) Then
                MsgBox(ResourceStrings.StringTable.GetString(100566), MsgBoxStyle.Information, GetResourceString(380))
                Exit Sub
            End If
            If Not IsRangeEditable(选中表格) Then
                MsgBox(ResourceStrings.StringTable.GetString(100606), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                Exit Sub
            End If
            If RadioOption3.Checked Then
                If MsgBox(ResourceStrings.StringTable.GetString(100640), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, GetResourceString(380)) <> MsgBoxResult.Yes Then Exit Sub
            End If

            ' A value of 0 writes results over the source cells. A value of 1 writes each result
            ' into the cell directly to its right.
            Dim 列偏移 As Integer = CInt(IIf(RadioOption1.Checked, 0, 1))
            Dim 保留原小数位 As Boolean = RadioButton1.Checked
            Dim 小数位数 As Integer = CInt(Val(ComXS.Text))
            Dim 格式代码 As String = ""
            If chkQFW.Checked Then
                格式代码 = CStr(GetResourceString(86008))
            Else
                格式代码 = CStr(GetResourceString(21820))
            End If
            If Not 保留原小数位 Then
                If 小数位数 > 0 Then
                    格式代码 = 格式代码 & ResourceStrings.StringTable.GetString(16858) & StrDup(小数位数, ResourceStrings.StringTable.GetString(21820))
                End If
                格式代码 = 格式代码 & CStr(GetResourceString(100696))
            End If

            Dim 已处理地址 As New List(Of String)
            Dim x As Excel.Application = ExcelExport.AddinGlobals.ExcelApp
            Dim 区域数组列表 As New List(Of Object(,))
            Dim 目标单元格 As Excel.Range = Nothing
            For Each 选中区域 As Excel.Range In 选中表格.Areas
                目标单元格 = 选中区域.Cells(1)
                ' A single-cell Range.Value is a scalar rather than a 2-D array, so it is wrapped
                ' in an array whose element (1,1) holds the value.
                If 选中区域.Rows.Count = 1 AndAlso 选中区域.Columns.Count = 1 Then
                    Dim 单格数组(1, 1) As Object
                    单格数组(1, 1) = 目标单元格.Value
                    区域数组列表.Add(单格数组)
                Else
                    ' All values are read into arrays before any cell is written, so results
                    ' written one column to the right cannot change source values that are read
                    ' later.
                    Dim 区域值 As Object(,) = CType(选中区域.Value, Object(,))
                    区域数组列表.Add(区域值)
                End If
            Next

            x.ScreenUpdating = False
            SetControlsEnabled(True)
            ProgressBar1.Value = 0
            ProgressBar1.Maximum = CInt(Validation.ExcelHelper.CountCells(选中表格))
            Dim 进度 As Integer = 0
            Dim 单元格值 As Object = Nothing
            Dim 单元格地址 As String = ""
            Dim 是否写入 As Boolean = False
            ' This runs before the first write, so it still sees the original cell contents.
            SheetExport.ExcelSheetExporter.SaveUndo(选中表格, 0)
            For 区域序号 As Integer = 0 To 区域数组列表.Count - 1
                Dim 当前数组 As Object(,) = 区域数组列表(区域序号)
                ' Excel value arrays are 1-based, so the loops start at 1. For the wrapped single
                ' cell, only index (1,1) is visited.
                For 行 As Integer = 1 To UBound(当前数组, 1)
                    For 列 As Integer = 1 To UBound(当前数组, 2)
                        进度 = 进度 + 1
                        ' The counter advances for every cell, including skipped ones, so it ends
                        ' exactly at the cell count used as Maximum.
                        ProgressBar1.Value = 进度
                        单元格值 = 当前数组(行, 列)
                        ' Empty cells, values rejected by IsSupportedObject, and values
                        ' ParseAmount returns as Nothing are left untouched.
                        If 单元格值 Is Nothing Then Continue For
                        If IsSupportedObject(单元格值) Then Continue For
                        单元格值 = ParseAmount(单元格值)
                        If 单元格值 Is Nothing Then Continue For
                        是否写入 = True
                        目标单元格 = 选中表格.Areas(区域序号 + 1).Cells(行, 列 + 列偏移)
                        ' When writing beside the source, a target address is written only once,
                        ' even if several areas map onto it.
                        If 列偏移 = 1 Then
                            单元格地址 = 目标单元格.Address(False, False)
                            If 已处理地址.Contains(单元格地址) Then
                                是否写入 = False
                            Else
                                已处理地址.Add(单元格地址)
                            End If
                        End If
                        If Not 是否写入 Then Continue For
                        ' The cancel flag is only checked here, on a cell about to be written
                        ' whose counter is a multiple of 20.
                        If 进度 Mod 20 = 0 Then
                            System.Windows.Forms.Application.DoEvents()
                            If 是否中止 Then
                                x.ScreenUpdating = True
                                x.DisplayAlerts = True
                                x.AskToUpdateLinks = True
                                Exit Sub
                            End If
                        End If
                        If 保留原小数位 Then
                            Dim 文本值 As String = CStr(单元格值)
                            If 文本值.Contains(ResourceStrings.StringTable.GetString(16858)) Then
                                ' This counts the characters after the separator. For example,
                                ' with the separator at position 3 of a 6-character text, 3
                                ' decimals remain.
                                Dim 小数位 As Integer = InStr(文本值, ResourceStrings.StringTable.GetString(16858))
                                小数位 = Len(文本值) - 小数位
                                ' If the separator is the last character, the count is 0 and the
                                ' cell keeps its current format.
                                If 小数位 > 0 Then
                                    目标单元格.NumberFormatLocal = 格式代码 & CStr(GetResourceString(16858)) & StrDup(小数位, ResourceStrings.StringTable.GetString(21820))
                                End If
                            Else
                                目标单元格.NumberFormatLocal = 格式代码
                            End If
                        Else
                            目标单元格.NumberFormatLocal = 格式代码
                        End If
                        目标单元格.Value = 单元格值
                    Next
                Next
            Next
            区域数组列表 = Nothing
            x.ScreenUpdating = True
            SetControlsEnabled(False)
            SheetExport.ExcelSheetExporter.RecordUsage(ResourceStrings.StringTable.GetString(100704))
            MsgBox(ResourceStrings.StringTable.GetString(100724), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
            x = Nothing
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

End Class
End Namespace
