' Ribbon click handlers that open the status form, open the settings dialog, or round the numbers
' in the selected cells of the active workbook's sheet. Each handler first checks
' WorkbookUtilities.GetKeyState(17). When it is negative, the handler only shows an OutputForm
' tagged with the clicked control's label, and the normal action does not run. The rounding
' handler backs up the target range, then rounds each chosen constant cell in place or rewrites
' its formula. After that it sets a number format that matches the requested number of decimals.
Imports Microsoft.Office.Tools.Ribbon
Imports Microsoft.Office.Interop.Excel
Imports AddInContext
Imports ExcelUtilities

Namespace EXCEL必备工具箱
Partial Public Class ExcelToolsRibbon
    Inherits RibbonBase

    Private Sub ShowStatusForm(ByVal e As Object, ByVal m As RibbonControlEventArgs) Handles Button24.Click
        Dim o As StatusForm
        Dim x As OutputForm
        If WorkbookUtilities.GetKeyState(17) < 0 Then
            x = New OutputForm
            x.Tag = e.Label
            x.Show()
            Exit Sub
        End If
        ' StatusForm opens only when at least one workbook is open.
        If WorkbookUtilities.ExcelApp.Workbooks.Count = 0 Then
            MsgBox("", MsgBoxStyle.Critical, "EXCEL必备工具箱")
            Exit Sub
        End If
        o = New StatusForm
        o.Show()
    End Sub

    Private Sub OpenInstanceForm(ByVal e As Object, ByVal m As RibbonControlEventArgs) Handles Button39.Click
        Dim o As SettingsDialog
        Dim x As OutputForm
        If WorkbookUtilities.GetKeyState(17) < 0 Then
            x = New OutputForm
            x.Tag = e.Label
            x.Show()
            Exit Sub
        End If
        o = New SettingsDialog
        ' The dialog gets this ribbon instance through Instance before Show is called.
        o.Instance(Me)
        o.Show()
    End Sub

    Private Sub RoundSelectedRange(ByVal e As Object, ByVal m As RibbonControlEventArgs) Handles Button4.Click
        Dim o As OutputForm
        Dim b As Range
        Dim r As Range, rs As Double, s As String
        Dim i As Integer
        If WorkbookUtilities.GetKeyState(17) < 0 Then
            o = New OutputForm
            o.Tag = e.Label
            o.Show()
            Exit Sub
        End If
        Try
            If WorkbookUtilities.ExcelApp.Workbooks.Count = 0 Then
                MsgBox("", MsgBoxStyle.Critical, "EXCEL必备工具箱")
                Exit Sub
            End If
            With WorkbookUtilities.ExcelApp
                If TypeName(.Selection) <> "Range" Then
                    MsgBox("请选中要处理的工作表的A2或更多单元格区域", MsgBoxStyle.Critical, "EXCEL必备工具箱")
                    Exit Sub
                End If
                ' Intersecting with UsedRange limits the work to cells that hold content, so
                ' selecting a whole column does not loop over a million empty cells. The result is
                ' Nothing when the selection lies entirely outside the used range.
                r = .Intersect(.Selection, .ActiveSheet.UsedRange)
                If r Is Nothing Then
                    MsgBox("当前excel表未选中任何单元格，转换中断……", MsgBoxStyle.Critical, "EXCEL必备工具箱")
                    Exit Sub
                End If
                s = InputBox("要保留几(位)位小数？", "EXCEL必备工具箱", 2)
                If s = "" Then Exit Sub
                ' Val reads the leading number and the result is converted to Integer. So "3.7"
                ' becomes 4, and text such as "abc" becomes 0 decimals.
                i = Val(s)
                If i < 0 Then
                    MsgBox("保留小数点的位数不能小于 0", MsgBoxStyle.Critical, "EXCEL必备工具箱")
                    Exit Sub
                End If
                ' 以上是参数检查
                .ScreenUpdating = False
                ' Called before the loop changes any cell, so it sees the original values and
                ' formulas.
                SheetExport.ExcelSheetExporter.BackupRange(r, 0)
                For Each b In r
                    If InStr("", TypeName(b.Value)) > 0 Then
                        If Left(CStr(b.Formula), 1) <> "=" Then
                            ' With i = 2, a constant 3.14159 is stored back as 3.14.
                            rs = .WorksheetFunction.Round(CDbl(b.Value), i)
                            b.Value = rs
                        Else
                            s = CStr(b.Formula)
                            ' Dropping the first character strips the "=", so "=A1*B1" becomes
                            ' "A1*B1" before it is wrapped again together with i.
                            s = Right(s, Len(s) - 1)
                            b.Formula = "" & s & "" & CStr(i) & ""
                        End If
                        If i = 0 Then
                            b.NumberFormatLocal = ""
                        Else
                            ' With i = 3 this builds "000".
                            s = New String("0"c, i)
                            b.NumberFormatLocal = "" & s
                        End If
                    End If
                Next
                .ScreenUpdating = True
            End With
            Console.WriteLine("")
            MsgBox("转换完毕,空单元格的数字格式已由日期型清除为字符串。", MsgBoxStyle.Information, "EXCEL必备工具箱")
        Catch ex As Exception
            WorkbookUtilities.ExcelApp.ScreenUpdating = True
            MsgBox(ex.Message, MsgBoxStyle.Information, "EXCEL必备工具箱")
        End Try
    End Sub
End Class
End Namespace
