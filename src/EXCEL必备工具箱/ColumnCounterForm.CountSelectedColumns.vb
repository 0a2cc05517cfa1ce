' Lets the user pick columns on the active sheet through Excel's range-picking input box, and
' accepts the pick only if it spans at most five columns. An accepted pick is shown in tPZ and
' saved as a workbook custom property named after the active sheet. The form hides while the user
' picks and reappears afterward, and exceptions go to AddinGlobals.RestoreExcelState.
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports ExcelExport
Namespace EXCEL必备工具箱
Partial Public Class ColumnCounterForm
    Inherits Form

    Private Sub OnFormLoad(sender As Object, e As EventArgs)
        InitializeFormSettings(Me)
    End Sub

    Private Sub OnFormShown(sender As Object, e As EventArgs)
        AddinGlobals.AttachToExcelWindow(Me)
    End Sub

    ' 保存工作表的自定义属性
    Private Sub SaveSheetProperty(ByVal 参数名 As String, ByVal 值 As String)
        ' 定义变量
        Dim 属性 As DocumentProperty = Nothing

        ' 获取活动工作表
        Dim 工作表 As Excel.Worksheet = CType(AddinGlobals.ExcelApp.ActiveSheet, Excel.Worksheet)
        ' 遍历属性，查找指定的参数名
        For Each 当前属性 As DocumentProperty In AddinGlobals.ExcelApp.ActiveWorkbook.CustomDocumentProperties
            ' The property name is the parameter name plus the sheet name, so each sheet keeps its
            ' own value, e.g. "检查保护工作表条件Sheet1".
            If 当前属性.Name = 参数名 & 工作表.Name Then
                属性 = 当前属性
                Exit For
            End If
        Next

        ' 如果找不到属性，则创建一个新属性
        If 属性 Is Nothing Then
            属性 = (CType(AddinGlobals.ExcelApp.ActiveWorkbook.CustomDocumentProperties, DocumentProperties)).Add(参数名 & 工作表.Name, False, MsoDocProperties.msoPropertyTypeString, "")
        End If

        ' 设置属性值
        属性.Value = 值
    End Sub

    Private Sub CountSelectedColumns(sender As Object, e As EventArgs)
        ' 启用错误处理
        Try
            ' Hiding the form lets the user click cells in the Excel window while the input box is
            ' open.
            Me.Hide()
            ' 提示用户选择区域
            Dim 对象 As Object = AddinGlobals.ExcelApp.InputBox("请【按提示】输入N的值：", "提示", , , , , , 8)
            If TypeName(对象) <> "Range" Then
                Me.Show()
                Return
            End If
            Dim 所选区域 As Excel.Range = CType(对象, Excel.Range)
            所选区域 = 所选区域.EntireColumn
            ' 所选区域必须在活动工作表上
            If 所选区域.Parent.Name <> AddinGlobals.ExcelApp.ActiveSheet.Name Then
                MsgBox("", MsgBoxStyle.Information, "提示")
                Me.Show()
                Return
            End If
            ' 定义相关变量
            Dim 所选区域数 As Integer, 总所选Col列数 As Integer
            总所选Col列数 = 0
            所选区域数 = 所选区域.Areas.Count
            ' 循环遍历所选区域的列
            For i As Integer = 1 To 所选区域数
                总所选Col列数 = 总所选Col列数 + 所选区域.Areas(i).Columns.Count
            Next
            ' Columns are summed per area because Columns.Count on a multi-area range counts only
            ' the first area; for example, B:C plus E:E gives 3, which is accepted.
            If 总所选Col列数 <= 5 Then
                tPZ.Text = 所选区域.EntireColumn.Address(False, False, Excel.XlReferenceStyle.xlA1)
                ' 保存到工作簿的自定义属性
                SaveSheetProperty("检查保护工作表条件", tPZ.Text)
                Me.Show()
            Else
                MsgBox("", MsgBoxStyle.Information, "提示")
                Me.Show()
            End If
        Catch ex As Exception
            AddinGlobals.RestoreExcelState()
        End Try
    End Sub

    Private Sub OnRunButtonClick(sender As Object, e As EventArgs)
        Try
            ' The clicked control's Name is passed on, so one handler can serve several buttons.
            CX(CStr(sender.Name))
        Catch ex As Exception
            AddinGlobals.RestoreExcelState()
        End Try
    End Sub

End Class
End Namespace
