' Returns the cells of range a that lie outside range b, or Nothing when no such cells exist or
' the inputs are missing, on different sheets or at the same address. For each area of b it builds
' that area's complement as a union of whole rows above and below and whole columns left and
' right. It then intersects these complements across all areas and finally intersects the result
' with a. On any exception it restores Excel's calculation, cursor, screen updating and alerts,
' and shows the error.
Imports Microsoft.Office.Interop.Excel

Namespace App.RomanNumerals
Partial Module DigitChecker
    Public Function CombineRanges(ByVal a As Range, ByVal b As Range) As Range
        Dim 结果 As Range = Nothing
        Dim 合并区 As Range = Nothing
        Dim 上方, 下方, 左侧, 右侧 As Range
        Dim Sht As Worksheet
        Dim 总行数, 总列数, 区域数, 序 As Integer
        Dim 行号, 末行, 列号, 末列 As Integer
        Dim app As Microsoft.Office.Interop.Excel.Application
        Dim 提示 As String
        Dim 剩余区 As Range = Nothing
        Try
            If a Is Nothing OrElse b Is Nothing Then Return Nothing
            If a.Parent.Name <> b.Parent.Name Then Return Nothing
            If a.Address = b.Address Then Return Nothing
            Sht = b.Parent
            app = AppContext.AppContext.ExcelApp
            If b Is Nothing Then
                If a Is Nothing Then Return Nothing
                Return a
            End If
            总行数 = Sht.Cells.Rows.Count
            总列数 = GetRangeCount(Sht.Cells.Columns)
            区域数 = GetAreasCount(b.Areas)
            ' Intersecting the complements of every area gives the complement of b's whole union.
            ' An area covering the entire sheet yields no complement and is skipped.
            For 序 = 1 To 区域数
                末行 = CInt(GetRangeCount(b.Areas(序).Rows) + b.Areas(序).Cells(1).Row - 1)
                末列 = CInt(b.Areas(序).Columns.Count + b.Areas(序).Cells(1).Column - 1)
                合并区 = Nothing
                上方 = Nothing
                下方 = Nothing
                左侧 = Nothing
                右侧 = Nothing
                行号 = CInt(b.Areas(序).Cells(1).Row)
                ' For B2:C3 the four strips are row 1, rows 4 to the sheet's last row, column A,
                ' and columns D to the last column, which together cover everything except B2:C3.
                If 行号 > 1 Then 上方 = Sht.Rows(1 & ":" & 行号 - 1)
                行号 = 末行
                If 行号 < 总行数 Then 下方 = Sht.Rows(行号 + 1 & ":" & 总行数)
                列号 = CInt(b.Areas(序).Cells(1).Column)
                If 列号 > 1 Then 左侧 = Sht.Range(Sht.Cells(1, 1), Sht.Cells(1, 列号 - 1)).EntireColumn
                列号 = 末列
                If 列号 < 总列数 Then 右侧 = Sht.Range(Sht.Cells(1, 列号 + 1), Sht.Cells(1, 总列数)).EntireColumn
                If 上方 IsNot Nothing Then 合并区 = 上方
                If 下方 IsNot Nothing Then
                    If 合并区 IsNot Nothing Then
                        合并区 = app.Union(合并区, 下方)
                    Else
                        合并区 = 下方
                    End If
                End If
                If 左侧 IsNot Nothing Then
                    If 合并区 IsNot Nothing Then
                        合并区 = app.Union(合并区, 左侧)
                    Else
                        合并区 = 左侧
                    End If
                End If
                If 右侧 IsNot Nothing Then
                    If 合并区 IsNot Nothing Then
                        合并区 = app.Union(合并区, 右侧)
                    Else
                        合并区 = 右侧
                    End If
                End If
                If 合并区 IsNot Nothing Then
                    If 剩余区 IsNot Nothing Then
                        剩余区 = app.Intersect(剩余区, 合并区)
                        剩余区 = CollectUniqueAreas(剩余区)
                        ' An empty intersection means b leaves no cells outside it, so nothing of
                        ' a can remain.
                        If 剩余区 Is Nothing Then Return Nothing
                    Else
                        剩余区 = 合并区
                    End If
                End If
            Next
            If 剩余区 IsNot Nothing Then
                If a IsNot Nothing Then
                    结果 = app.Intersect(a, 剩余区)
                End If
            End If
            app = Nothing
        Catch ex As Exception
            ' Resets application state that the calling code may have changed before the failure.
            AppContext.AppContext.ExcelApp.Calculation = XlCalculation.xlCalculationAutomatic
            AppContext.AppContext.ExcelApp.Cursor = XlMousePointer.xlDefault
            AppContext.AppContext.ExcelApp.ScreenUpdating = True
            AppContext.AppContext.ExcelApp.DisplayAlerts = True
            提示 = ""
            If AddinGlobals.IsWpsHost AndAlso Err.Number = 99 Then
                提示 = vbCrLf & "点击到帮助获取更多帮助信息。"
            End If
            If Err.Number <> 0 Then
                ' This one error number is handled silently, with no message box.
                If Err.Number <> -2147417846 Then
                    MsgBox("发生了一个处理过程中的错误。" & vbCrLf & "错误号：" & Err.Number & vbCrLf & "错误描述：" & Err.Description & 提示, MsgBoxStyle.OkOnly)
                End If
            End If
        End Try
        ' Still Nothing if an exception was caught.
        Return 结果
    End Function

End Module
End Namespace
