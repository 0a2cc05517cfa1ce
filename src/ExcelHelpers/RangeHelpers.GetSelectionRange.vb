' Returns the part of the current Excel selection that overlaps its worksheet's used range, and
' separately reports network reachability by pinging a public host. Errors are swallowed, so
' callers see Nothing or False.
Imports System.Net.NetworkInformation
Imports Microsoft.Office.Interop

Namespace ExcelHelpers
Partial Module RangeHelpers

    Public Function GetSelectionRange(Optional 合并区域 As Boolean = True) As Excel.Range
        Dim 结果 As Excel.Range = Nothing
        Dim 选区 As Excel.Range
        Dim 原Sit As Excel.Worksheet

        Dim App As Excel.Application
        Try
            App = ExcelHost.ApplicationState.Application
            '获取选中区域与所属工作表已用区域的交集
            If TypeName(App.Selection) = "Range" Then
                选区 = App.Selection
                原Sit = 选区.Parent
                选区 = App.Intersect(选区, 原Sit.UsedRange)
                If 选区 IsNot Nothing Then
                    ' With the flag set and a million or more cells left, the result is cut down
                    ' further to GetUsedDataRange's area.
                    If 合并区域 AndAlso CountRangeCells(选区) >= 1000000 Then
                        '选区过大时只取有数据的区域
                        Dim 数据区域 As Excel.Range = GetUsedDataRange(原Sit, True)
                        结果 = App.Intersect(选区, 数据区域)
                    Else
                        结果 = 选区
                    End If
                End If
            End If
            App = Nothing
        Catch ex As Exception
            ReleaseApplication()
        End Try
        ' Nothing if the selection isn't a Range, misses the used range, or an error occurred.
        Return 结果
    End Function

    Function IsHostReachable() As Boolean
        ' Stays False unless the ping succeeds, including when Send throws.
        IsHostReachable = False
        Try
            Using pingsender As New System.Net.NetworkInformation.Ping
            Dim reply As PingReply = pingsender.Send("www.baidu.com")

            If reply.Status = System.Net.NetworkInformation.IPStatus.Success Then
                IsHostReachable = True
            End If
            End Using
        Catch ex As Exception
        End Try

    End Function

End Module
End Namespace
