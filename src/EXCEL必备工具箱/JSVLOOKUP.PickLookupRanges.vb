' Lets the user pick two single-column lookup ranges on a worksheet for the form's lookup
' settings. Each of the two click handlers hides the form, asks Excel for a range, checks it and
' trims it to the used area. It then stores the range in its field, shows the address in a text
' box, restores the original workbook and sheet, and shows the form again. Any exception goes to
' ErrorMsg.
Imports System.Runtime.InteropServices
Imports Excel = Microsoft.Office.Interop.Excel
Imports VB = Microsoft.VisualBasic
Imports System.Reflection

Namespace EXCEL必备工具箱
Partial Public Class JSVLOOKUP
    Inherits Form

    ''' <summary>
    ''' These fields hold the last accepted ranges; each handler overwrites one only after all
    ''' checks pass, so a cancelled or rejected pick keeps the earlier value.
    ''' </summary>
    Private RangeForR2 As Excel.Range
    Private RangeForR3 As Excel.Range

    ''' <summary>
    ''' The form is hidden so the user can click cells in the workbook while the InputBox is open.
    ''' </summary>
    Private Sub HandleLookupR2Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Me.Hide()
            Dim RK As Object = Nothing
            Dim R2范围 As Excel.Range = Nothing
            Dim R2工作表 As Excel.Worksheet
            Dim wb As Excel.Workbook
            Dim Rwks As Excel.Worksheet
            Rwks = AppContext.ErrorReporter.ExcelApp.ActiveSheet
            wb = AppContext.ErrorReporter.ExcelApp.ActiveWorkbook
            ' Type 8 makes Excel's InputBox return a Range reference rather than text.
            RK = AppContext.ErrorReporter.ExcelApp.InputBox( _
                Prompt:="请选择查找函数1中查找参照的对照数据区域(单列选择)：", Title:=StringResources.StringResources.GetString(380), Default:=Missing.Value, _
                Left:=Missing.Value, Top:=Missing.Value, HelpFile:=Missing.Value, HelpContextID:=Missing.Value, Type:=8)
            ' The handler goes on only when CStr of the result equals resource string 8906;
            ' otherwise the form reappears and nothing is stored.
            If CStr(RK) <> StringResources.StringResources.GetString(8906) Then
                Me.Show()
                Exit Sub
            End If
            R2范围 = RK
            R2工作表 = R2范围.Parent
            ' Only the first area of a multi-area selection is kept.
            R2范围 = R2范围.Areas(1)
            If R2范围.Columns.Count > 1 Then
                MsgBox("对照数据区域不支持多列选择哦~", MsgBoxStyle.Information, StringResources.StringResources.GetString(380))
                Me.Show()
                Exit Sub
            End If
            ' A one-row pick stands for its whole column; for example, selecting B1 becomes column
            ' B.
            If R2范围.Rows.Count = 1 Then
                R2范围 = R2范围.EntireColumn
            End If
            ' The intersection with the sheet's used range trims full columns. With a used range
            ' of A1:D50, column B becomes B1:B50, and a pick outside the used range gives Nothing.
            R2范围 = AppContext.ErrorReporter.ExcelApp.Intersect(R2范围, R2工作表.UsedRange)
            If R2范围 Is Nothing Then
                MsgBox("选中的范围信息有误哦！", MsgBoxStyle.Information, StringResources.StringResources.GetString(380))
                Me.Show()
                Exit Sub
            End If
            RangeForR2 = R2范围
            txtR2.Text = RangeForR2.Address(False, False, Excel.XlReferenceStyle.xlA1)
            ' The user may have switched workbook or sheet while picking, so the ones active
            ' before the prompt are brought back.
            If AppContext.ErrorReporter.ExcelApp.ActiveWorkbook Is wb Then
            Else
                wb.Activate()
            End If
            If Rwks Is AppContext.ErrorReporter.ExcelApp.ActiveSheet Then
            Else
                Rwks.Activate()
            End If
            Me.Show()
        Catch ex As Exception
            ErrorMsg()
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as the first handler, but the result goes to the second range field and its text
    ''' box.
    ''' </summary>
    Private Sub HandleLookupR3Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Me.Hide()
            Dim RK As Object = Nothing
            Dim R3范围 As Excel.Range = Nothing
            Dim R3工作表 As Excel.Worksheet
            Dim wb As Excel.Workbook
            Dim Rwks As Excel.Worksheet
            Rwks = AppContext.ErrorReporter.ExcelApp.ActiveSheet
            wb = AppContext.ErrorReporter.ExcelApp.ActiveWorkbook
            RK = AppContext.ErrorReporter.ExcelApp.InputBox(Prompt:="请选择提取数据范围(可以单列或对照区域)：", Title:=StringResources.StringResources.GetString(380), Default:=Missing.Value, _
                Left:=Missing.Value, Top:=Missing.Value, HelpFile:=Missing.Value, HelpContextID:=Missing.Value, Type:=8)
            If CStr(RK) <> StringResources.StringResources.GetString(8906) Then
                Me.Show()
                Exit Sub
            End If
            R3范围 = RK
            R3工作表 = R3范围.Parent
            R3范围 = R3范围.Areas(1)
            If R3范围.Columns.Count > 1 Then
                MsgBox(StringResources.StringResources.GetString(102658), MsgBoxStyle.Information, StringResources.StringResources.GetString(380))
                Me.Show()
                Exit Sub
            End If
            If R3范围.Rows.Count = 1 Then
                R3范围 = R3范围.EntireColumn
            End If
            R3范围 = AppContext.ErrorReporter.ExcelApp.Intersect(R3范围, R3工作表.UsedRange)
            If R3范围 Is Nothing Then
                MsgBox("选中的范围信息有误哦！", MsgBoxStyle.Information, StringResources.StringResources.GetString(380))
                Me.Show()
                Exit Sub
            End If
            RangeForR3 = R3范围
            txtR3.Text = RangeForR3.Address(False, False, Excel.XlReferenceStyle.xlA1)
            If AppContext.ErrorReporter.ExcelApp.ActiveWorkbook Is wb Then
            Else
                wb.Activate()
            End If
            If Rwks Is AppContext.ErrorReporter.ExcelApp.ActiveSheet Then
            Else
                Rwks.Activate()
            End If
            Me.Show()
        Catch ex As Exception
            ErrorMsg()
        End Try
    End Sub

End Class
End Namespace
