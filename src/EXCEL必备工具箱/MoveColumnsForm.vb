Imports Microsoft.Office.Interop
Imports ExcelExport

Namespace EXCEL必备工具箱
    Partial Public Class MoveColumnsForm
        Inherits System.Windows.Forms.Form

        Friend WithEvents ProgressBar1 As ProgressBar

        Private _isClosing As Boolean '全局变量，取消标志符
        '=============窗体关闭处理  
        Private Sub HandleFormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs)
            _isClosing = True
        End Sub
        '保护控件，不允许鼠标键盘操作
        Private Sub SetControlsEnabled(Optional isbh As Boolean = False) '载入对象，取消或是否禁止操作
            With Me
                TabControl1.Enabled = Not isbh
                GroupBox1.Enabled = Not isbh
                GroupBox2.Enabled = Not isbh
                ProgressBar1.Visible = isbh '只有进度条可见
                ZDY_Button2.Enabled = Not isbh
            End With
        End Sub
        Private Sub HandleRefresh(sender As Object, e As EventArgs)
            RefreshLBT()
        End Sub

        Private Sub HandleFormLoad(sender As Object, e As EventArgs)
            Me.Close()
        End Sub
        ' 统一处理（行、列移动相同操作，行和列是覆盖，不是添加）'*************************************************************
        Sub MoveAction(ByRef I As Integer, ByRef WY As Integer)
            Dim N As Integer, M As Integer, E As Integer, L As Integer
            Dim EXc As Excel.Application, SH As Excel.Worksheet
            EXc = AddinGlobals.ExcelApp
            ' Index 0 is the active sheet, 1 the selected sheets and 2 every sheet.
            If Combo1.SelectedIndex = 0 Then
                SH = EXc.ActiveSheet
                L = I + 1
                CMove(SH, L, WY) '1为当前工作表所在列，WY为要移动的列数
            End If
            If Combo1.SelectedIndex = 1 Then
                L = EXc.ActiveWindow.SelectedSheets.Count
                For E = 1 To L
                    SH = EXc.ActiveWindow.SelectedSheets(E)
                    M = I + 1
                    CMove(SH, M, WY)
                Next
            End If
            If Combo1.SelectedIndex = 2 Then
                M = EXc.Sheets.Count
                For E = 1 To M
                    SH = EXc.Sheets(E)
                    N = I + 1
                    CMove(SH, N, WY)
                Next
            End If
            EXc = Nothing
        End Sub
        '********************************************************************************
        '移动实现行、列移动
        Sub CMove(ByRef SH As Excel.Worksheet, ByRef WZ As Integer, ByRef FX As Integer)
            Try
                Dim HB(1) As String '放置要被替换的单元格地址
                Dim R As Integer, J As Integer, N As Integer
                Dim C As Excel.Range, BR As Excel.Range
                With SH
                    ' Last used row: UsedRange rows plus the first used row minus one, e.g.
                    ' UsedRange B3:D10 gives 8 + 3 - 1 = 10.
                    R = .UsedRange.Rows.Count + .UsedRange.Rows(1).Row - 1
                    For J = 1 To R
                        BR = .Cells(J, WZ)
                        C = BR.MergeArea
                        ' An unmerged cell's MergeArea is the cell itself, so the addresses differ
                        ' only when the cell belongs to a merged block.
                        If C.Address <> BR.Address Then
                            C.UnMerge()
                            ' Each address goes into the last slot, which is then added, so filled
                            ' entries run from 1 to UBound - 1 and HB(0) is never used.
                            HB(UBound(HB)) = C.Address
                            ReDim Preserve HB(UBound(HB) + 1) '重定义
                        End If
                    Next
                    AddinGlobals.ExcelApp.DisplayAlerts = False '关闭弹窗
                    ' Deleting shifts every column right of WZ one place left, e.g. with WZ = 3
                    ' and FX = 2, Columns(5) now holds what was column F.
                    .Columns(WZ).Delete() '将要覆盖的一列删除
                    Try
                        .Columns(WZ + FX).Copy()
                        .Columns(WZ).Insert() '将复制的列插入到删除列的位置
                    Catch ex As Exception
                        ' A failed copy or insert on a filtered sheet turns alerts back on and
                        ' shows the message; other failures go to RunSetup, whose ReportError
                        ' turns them on too, and both leave without merging again.
                        If SH.FilterMode Then
                            AddinGlobals.ExcelApp.DisplayAlerts = True '打开弹窗
                            MsgBox(Replace(Err.Description, ".", ""), MsgBoxStyle.Information, "运行错误")
                        Else
                            RunSetup()
                        End If
                        Exit Sub
                    End Try
                    If Check1.CheckState = CheckState.Checked Then
                        ' With no merged cells UBound is 1, so N is 0 and nothing is merged again.
                        N = UBound(HB) - 1
                        For J = 1 To N
                            SH.Range(HB(J)).Merge()
                        Next
                    End If
                End With
                AddinGlobals.ExcelApp.DisplayAlerts = True '打开弹窗
            Catch ex As Exception
                RunSetup()
            End Try
        End Sub
        '绘制Tab控件标签
        Private Sub DrawTabItem(sender As Object, e As DrawItemEventArgs)
            AddinGlobals.DrawTabHeader(Me, TabControl1, e)
        End Sub
        '获取最右侧有数据的列号
        Function RightL(Optional ByRef SH As Excel.Worksheet = Nothing) As Integer
            If SH Is Nothing Then SH = AddinGlobals.ExcelApp.ActiveSheet
            With SH
                Dim T1 As Integer, T2 As Integer
                ' The last cell of UsedRange gives its right-most column and bottom row.
                T1 = .UsedRange.Cells(.UsedRange.Cells.Count).Column
                T2 = .UsedRange.Cells(.UsedRange.Cells.Count).Row
                Dim L As Integer
                ' Scans right to left and returns the first column with any value in rows 1 to T2;
                ' with none, the result stays 0.
                For L = T1 To 1 Step -1
                    If AddinGlobals.ExcelApp.WorksheetFunction.CountA(.Range(.Cells(1, L), .Cells(T2, L))) Then
                        Return L
                    End If
                Next
            End With
        End Function
    End Class
End Namespace
