Imports System.Xml
Imports Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Core

Namespace EXCEL必备工具箱
Partial Public Class BomConverterForm
    Inherits System.Windows.Forms.Form

    Private Sub FillSheetFromXml(rootName As String)
        Dim 容器xml_内存 As XmlDocument
        Dim 新节点 As XmlElement
        Dim 数据(,) As Object, 两列 As Boolean, 主料号 As String, 子料号 As String, 用量 As Decimal, 节点路径 As String
        Dim 父节点列表 As XmlNodeList, 所有节点 As XmlNodeList, 父节点 As XmlNode, 一行 As XmlNode, 子节点 As XmlNode, 上级节点 As XmlNode
        Dim 新数组(,) As Object, 明细数组(,) As Object, 路径数组(,) As Object, 范围 As Range
        Dim 用量_储存 As List(Of Decimal), 路径_储存 As List(Of String), 路径 As String, 分段() As String
        Dim i As Integer, j As Integer, 行号 As Integer, 层级 As Integer, 最大层级 As Integer
        Try
            容器xml_内存 = New XmlDocument()
            新节点 = Nothing
            数据 = _dataRange.Value
            两列 = IIf(_dataRange.Columns.Count = 2, True, False)
            _dataRange = Nothing
            主料号 = ""
            子料号 = ""
            用量 = 0
            节点路径 = ""

            '根节点
            新节点 = 容器xml_内存.CreateElement(rootName)
            新节点.SetAttribute(ResourceStrings.StringTable.GetString(21254), 0)
            新节点.SetAttribute(ResourceStrings.StringTable.GetString(21268), rootName)
            新节点.SetAttribute(ResourceStrings.StringTable.GetString(21278), 1)
            新节点.SetAttribute(ResourceStrings.StringTable.GetString(21288), 1)
            容器xml_内存.AppendChild(新节点)
            新节点 = Nothing

            For i = 1 To UBound(数据, 1)
                主料号 = Validation.ExcelHelper.ReadCellValue(数据(i, 1), False, False)
                节点路径 = ResourceStrings.StringTable.GetString(21300) & 主料号 & ResourceStrings.StringTable.GetString(21324)
                父节点列表 = 容器xml_内存.SelectNodes(节点路径)
                ' Every row is attached under every node already carrying that parent's name, so
                ' rows must come parent-before-child. A row whose parent first appears in a later
                ' row finds no node and is silently skipped.
                For Each 父节点 In 父节点列表
                    子料号 = Validation.ExcelHelper.ReadCellValue(数据(i, 2), False, False)
                    ' Two-column input has no quantity column, so every usage counts as 1.
                    If 两列 Then
                        用量 = 1
                    Else
                        用量 = Validation.ExcelHelper.ReadCellValue(数据(i, 3), False, False)
                    End If
                    新节点 = 容器xml_内存.CreateElement(子料号)
                    新节点.SetAttribute(ResourceStrings.StringTable.GetString(21254), 父节点.Attributes(0).InnerText + 1)
                    新节点.SetAttribute(ResourceStrings.StringTable.GetString(21268), 子料号)
                    新节点.SetAttribute(ResourceStrings.StringTable.GetString(21278), 用量)
                    新节点.SetAttribute(ResourceStrings.StringTable.GetString(21288), 用量 * 父节点.Attributes(3).InnerText)
                    父节点.AppendChild(新节点)
                    新节点 = Nothing
                Next
            Next

            所有节点 = 容器xml_内存.SelectNodes(ResourceStrings.StringTable.GetString(21332))
            ' Two-column input keeps level and name only. Three columns also keep usage and
            ' cumulative quantity.
            ReDim 明细数组(所有节点.Count - 1, IIf(两列, 1, 3))
            新数组 = Nothing
            ' Detail rows are filled only in list mode. Path mode replaces 新数组 below.
            If Not CheckBox2.Checked Then
                行号 = 0
                For Each 一行 In 所有节点
                    明细数组(行号, 0) = 一行.Attributes(0).InnerText
                    明细数组(行号, 1) = 一行.Attributes(1).InnerText
                    If Not 两列 Then
                        明细数组(行号, 2) = 一行.Attributes(2).InnerText
                        明细数组(行号, 3) = 一行.Attributes(3).InnerText
                    End If
                    行号 += 1
                Next
            End If

            If CheckBox1.Checked Then
                新数组 = Sort二维数组(明细数组, 0)
            ElseIf Not CheckBox2.Checked Then
                新数组 = 明细数组
            End If

            If CheckBox2.Checked Then
                路径 = ""
                路径_储存 = New List(Of String)
                用量_储存 = New List(Of Decimal)
                层级 = 0
                最大层级 = 0
                上级节点 = Nothing
                For Each 子节点 In 所有节点
                    层级 = 子节点.Attributes(0).InnerText
                    If Not 子节点.HasChildNodes Then
                        最大层级 = Math.Max(最大层级, 层级)
                        路径 = 子节点.Attributes(1).InnerText
                        上级节点 = 子节点
                        ' A node's level equals its depth, so stepping up that many parents
                        ' reaches the root. The path is built root-first.
                        For j = 0 To 层级 - 1
                            上级节点 = 上级节点.ParentNode
                            路径 = 上级节点.Attributes(1).InnerText & ResourceStrings.StringTable.GetString(21350) & 路径
                        Next
                        ' The same leaf path can arise when a parent/child pair repeats. Only the
                        ' first occurrence and its quantity are kept.
                        If Not 路径_储存.Contains(路径) Then
                            路径_储存.Add(路径)
                            If Not 两列 Then
                                用量_储存.Add(Val(子节点.Attributes(3).InnerText))
                            End If
                        End If
                    End If
                Next

                ' Row 0 is a header row. Example: deepest leaf at level 2 gives path columns 0 to
                ' 2, plus column 3 for quantity when a quantity column exists.
                ReDim 路径数组(路径_储存.Count, 最大层级 + IIf(两列, 0, 1))
                For i = 0 To 路径_储存.Count
                    If i = 0 Then
                        ' The header row holds the level numbers 0 to 最大层级.
                        For j = 0 To 最大层级
                            路径数组(i, j) = j
                        Next
                    Else
                        分段 = Split(路径_储存(i - 1), ResourceStrings.StringTable.GetString(21350))
                        For j = 0 To UBound(分段, 1)
                            路径数组(i, j) = 分段(j)
                        Next
                    End If
                    If Not 两列 Then
                        If i = 0 Then
                            路径数组(i, 最大层级 + 1) = ResourceStrings.StringTable.GetString(21360)
                        Else
                            路径数组(i, 最大层级 + 1) = 用量_储存(i - 1)
                        End If
                    End If
                Next
                新数组 = 路径数组
            End If

            范围 = Nothing
            ExcelExport.AddinGlobals.选定区域(Me, Nothing, 范围, ResourceStrings.StringTable.GetString(20956), 1, False)
            ' A cancelled pick leaves the sheet untouched, and screen updating has not been
            ' switched off yet.
            If 范围 Is Nothing Then
                Return
            End If

            ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = False
            SheetExport.ExcelSheetExporter.PrepareTargetRange(范围, 0)

            If CheckBox2.Checked Then
                ' Row 0 is the level header and is left unconverted.
                For i = 1 To UBound(新数组, 1)
                    For j = 0 To UBound(新数组, 2)
                        新数组(i, j) = Validation.ExcelHelper.ReadCellValue(新数组(i, j), True, False)
                    Next
                Next
            Else
                ' Only column 1, the name, is converted in list mode.
                For i = 0 To UBound(新数组, 1)
                    新数组(i, 1) = Validation.ExcelHelper.ReadCellValue(新数组(i, 1), True, False)
                Next
            End If

            ' The first cell gets a label and the array starts one column to its right.
            If CheckBox2.Checked Then
                范围.Value = ResourceStrings.StringTable.GetString(21368)
                范围 = 范围.Offset(0, 1)
                范围 = 范围.Resize(UBound(新数组, 1) + 1, UBound(新数组, 2) + 1)
                范围.Value = 新数组
            Else
                范围.Value = ResourceStrings.StringTable.GetString(21368)
                范围.Offset(0, 1).Value = ResourceStrings.StringTable.GetString(21376)
                If Not 两列 Then
                    范围.Offset(0, 2).Value = ResourceStrings.StringTable.GetString(21384)
                    范围.Offset(0, 3).Value = ResourceStrings.StringTable.GetString(21396)
                End If
                范围.Offset(1, 0).Resize(UBound(新数组, 1) + 1, IIf(两列, 2, 4)).Value = 新数组
                范围 = 范围.Resize(UBound(新数组, 1) + 1 + 1, IIf(两列, 2, 4))
            End If

            范围.EntireRow.RowHeight = 22
            范围.Font.Name = GetDefaultValue()
            范围.HorizontalAlignment = XlConstants.xlCenter
            范围.Borders.LineStyle = XlLineStyle.xlContinuous

            ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True
            SheetExport.ExcelSheetExporter.RecordUsage(ResourceStrings.StringTable.GetString(21404))
            If Not ExcelExport.AddinGlobals.IsInitialized Then
                Me.Close()
            End If
            MsgBox(ResourceStrings.StringTable.GetString(21428), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

End Class
End Namespace
