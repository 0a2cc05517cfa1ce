' Rewrites cell or preview text by dividing the numbers a table-supplied regex captures by 10000
' and reformatting them. CollectUniqueValues runs this over an Excel range, either overwriting
' each cell or writing into the cell to its right, and FillWorkbook runs it on the form's text box
' for a preview. Both route through ReplaceNumbers, which also counts how many numbers it
' converted.
Imports System.Text.RegularExpressions
Imports Excel = Microsoft.Office.Interop.Excel

Namespace EXCEL必备工具箱
Partial Public Class CellTextForm
    Inherits Form

    ''' <summary>
    ''' When True, FillWorkbook returns at once and leaves the preview unchanged.
    ''' </summary>
    Private 临时可保存 As Boolean
    Public WithEvents Frame2 As GroupBox
    Public WithEvents Frame3 As GroupBox
    Public WithEvents Command1 As Button
    Public WithEvents Command2 As Button
    Public WithEvents FormatRadio3 As RadioButton
    Public WithEvents FormatRadio2 As RadioButton
    Public WithEvents FormatRadio1 As RadioButton
    Public WithEvents Frame1 As GroupBox
    Public WithEvents Button1 As Button
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents TabControl1 As TabControl
    Public WithEvents GroupBox2 As GroupBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Public WithEvents Button2 As Button
    Public WithEvents Button3 As Button
    Public WithEvents Button4 As Button
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents Label1 As Label

    ''' <summary>
    ''' The count is shared across all cells, so the return is the total number of converted numbers
    ''' in the range.
    ''' </summary>
    Private Function CollectUniqueValues(ByRef 单元格 As Excel.Range, 包含标题 As Boolean, 首行行号 As Integer) As Integer
        Dim 计数 As Integer = 0
        Try
            Dim 筛选集合 As New List(Of String)
            Dim value As String
            value = ""
            Dim 项 As Object = Nothing
            Dim 文本 As String = ""
            For Each cell As Excel.Range In 单元格
                项 = cell.Value
                If 项 IsNot Nothing Then
                    文本 = CStr(项)
                    ' Cells without the marker string, and empty cells, are left untouched.
                    If 文本.Contains(ResourceStrings.StringTable.GetString(10510)) Then
                        If 包含标题 Then
                            value = cell.Address(False, False, Excel.XlReferenceStyle.xlA1)
                            ' The address list stops a cell that appears twice in the range from
                            ' being written twice.
                            If Not 筛选集合.Contains(value) Then
                                筛选集合.Add(value)
                                cell.Offset(0, 1).Value = ReplaceNumbers(文本, 首行行号, 计数)
                            End If
                        Else
                            ' Without the header option the source cell itself is overwritten.
                            cell.Value = ReplaceNumbers(文本, 首行行号, 计数)
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            ' An error stops the loop, but the count gathered so far is still returned.
            ExcelExport.AddinGlobals.ReportError()
        End Try
        Return 计数
    End Function

    Private Sub FillWorkbook()
        Dim S As Integer
        Try
            If 临时可保存 Then Exit Sub
            ' The WB_XSW value sets the digit count passed to ReplaceNumbers; any conversion
            ' failure is swallowed silently.
            S = CInt(WB_XSW.Value)
            Dim 计数 As Integer = 0
            WB_JG.Text = ReplaceNumbers(WB_TextBox1.Text, S, 计数)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub OnButtonClick(sender As Object, e As EventArgs)
        FillWorkbook()
    End Sub

    ''' <summary>
    ''' Only text inside regex matches is kept, so characters that no match covers are dropped from
    ''' the result.
    ''' </summary>
    Private Function ReplaceNumbers(文本 As String, 小数位数 As Integer, ByRef 计数 As Integer) As String
        Dim 格式 As String
        Dim 结果 As String = ""
        Dim pattern As Regex
        Dim lowerCaseString1 As String
        Dim lowerCaseString2 As String
        Try
            If 文本 Is Nothing Then Return ""
            If Not 文本.Contains(ResourceStrings.StringTable.GetString(10510)) Then Return 文本
            pattern = New Regex(ResourceStrings.StringTable.GetString(681406))
            lowerCaseString1 = ""
            lowerCaseString2 = ""
            格式 = ResourceStrings.StringTable.GetString(681452)
            ' For a positive count, the middle part repeats the first character of a table string
            ' that many times.
            If 小数位数 > 0 Then
                格式 = ResourceStrings.StringTable.GetString(127658) & StrDup(小数位数, ResourceStrings.StringTable.GetString(21820)) & ResourceStrings.StringTable.GetString(10504)
            End If
            For Each match As Match In pattern.Matches(文本)
                lowerCaseString1 = match.Groups(1).Value
                lowerCaseString2 = match.Groups(2).Value
                If lowerCaseString2 <> "" Then
                    ' Scales by 10000 before formatting, so a captured 25000 becomes 2.5 ahead of
                    ' formatting.
                    lowerCaseString2 = Format(CDbl(lowerCaseString2) / 10000, 格式)
                    计数 += 1
                End If
                结果 = 结果 & lowerCaseString1 & lowerCaseString2
            Next match
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
        ' After an error this returns the text assembled up to that point.
        Return 结果
    End Function
End Class
End Namespace
