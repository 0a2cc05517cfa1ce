Option Strict Off
Imports App.RomanNumerals
Imports Excel = Microsoft.Office.Interop.Excel

Namespace App.RomanNumerals
Partial Module DigitChecker


    '将TimeSpan获得的时间差的内容转换为易读的中文表达
    Public Function FormatDuration(ByRef ts As TimeSpan) As String
        Dim tsstr As String = ""
        Try
            If ts.Days > 0 Then
                tsstr = ts.Days & CStr(GetString(55388)) & ts.Hours & ResourceProvider.MessageTable.GetString(55396) & ts.Minutes & CStr(GetString(55404))
            ElseIf ts.Hours > 0 Then
                tsstr = ts.Hours & CStr(GetString(55396)) & ts.Minutes & CStr(GetString(55404))
            Else
                tsstr = ts.Minutes & ResourceProvider.MessageTable.GetString(55404)
            End If
        Catch ex As Exception
            AppContext.AddinGlobals.ReportError()
        End Try
        Return tsstr
    End Function

    '转换单元格的值，错误值转换为对应的文本
    Public Function ConvertValue(value As Object, Optional convert As Boolean = True, Optional skipCheck As Boolean = False) As Object
        Dim result As Object = value
        Try
            If value IsNot Nothing Then
                If TypeName(value) = ResourceProvider.MessageTable.GetString(55410) Then
                    Select Case value
                        Case -2146826288
                            result = GetString(55428)
                        Case -2146826281
                            result = GetString(55442)
                        Case -2146826273
                            result = GetString(55460)
                        Case -2146826265
                            result = ResourceProvider.MessageTable.GetString(55478)
                        Case -2146826259
                            result = GetString(55492)
                        Case -2146826252
                            result = GetString(55508)
                        Case -2146826246
                            result = GetString(55522)
                    End Select
                ElseIf convert Then
                    If TypeName(result) = CStr(GetString(10292)) Then
                        If IsNumeric(result) OrElse IsDate(result) Then
                            result = ResourceProvider.MessageTable.GetString(21076) & result
                        End If

                        If Not skipCheck AndAlso CBool(CallByName(result, ResourceProvider.MessageTable.GetString(55534), CallType.Get, GetString(43628))) Then
                            result = GetString(21076) & result
                        End If

                        If result = "" Then
                            result = ResourceProvider.MessageTable.GetString(21076)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            RefreshWorkbook()
        End Try
        Return result
    End Function


    '查找某个文件夹及其子文件夹下所有指定格式的文件
    Public Function FindFiles(ByVal directory As String, ByVal options As FileIO.SearchOption, ByVal ParamArray wildcards() As String) As System.Collections.ObjectModel.ReadOnlyCollection(Of String)
        Dim foundfiles As New List(Of String)
        Dim retval As New System.Collections.ObjectModel.ReadOnlyCollection(Of String)(foundfiles)

        Try
            Dim windowsFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.Windows).Substring(0, 3)

            If UCase(directory) = windowsFolder OrElse UCase(directory) & ResourceProvider.MessageTable.GetString(400) = windowsFolder Then
                If options = FileIO.SearchOption.SearchAllSubDirectories Then
                    Dim 点击的按钮 = MsgBox(ResourceProvider.MessageTable.GetString(55558), MsgBoxStyle.Question + MsgBoxStyle.YesNo, ResourceProvider.MessageTable.GetString(21174))
                    If 点击的按钮 = MsgBoxResult.No Then
                        Return retval
                    End If
                End If
            End If

            '在当前目录下查找
            foundfiles.AddRange(My.Computer.FileSystem.GetFiles(directory, FileIO.SearchOption.SearchTopLevelOnly, wildcards))

            '如果搜索所有子目录
            If options = FileIO.SearchOption.SearchAllSubDirectories Then
                '将每个子目录传递给过程
                For Each subDir As String In IO.Directory.GetDirectories(directory)
                    Try   '添加错误处理功能以跳过访问被拒绝的文件夹
                        foundfiles.AddRange(My.Computer.FileSystem.GetFiles(subDir, FileIO.SearchOption.SearchAllSubDirectories, wildcards))
                    Catch ex As Exception
                    End Try
                Next subDir
            End If

            If foundfiles.Count > 1 Then
                Dim fileArray() As String = foundfiles.ToArray
                Array.Sort(fileArray, New EXCEL必备工具箱.Comparer按资源管理器文件名称排序())
                foundfiles = fileArray.ToList
            End If

            retval = New System.Collections.ObjectModel.ReadOnlyCollection(Of String)(foundfiles)

        Catch ex As Exception
            AppContext.AddinGlobals.ReportError()
            Return retval
        End Try
        Return retval
    End Function

    '工作簿不存在时显示提示信息
    Public Function ValidateWorkbook(ByRef book As Excel.Workbook, name As String, 表格界面名称 As String) As Boolean
        Dim result As Boolean = False
        Dim 是否同名 As Boolean = False
        Try
            If book Is Nothing Then
                是否同名 = CBool(IIf(LCase(表格界面名称) = LCase(name), True, False))
                MsgBox(ResourceProvider.MessageTable.GetString(55640) & IIf(是否同名, GetString(55658), "") & ResourceProvider.MessageTable.GetString(28186) & ResourceProvider.MessageTable.GetString(28186) & ResourceProvider.MessageTable.GetString(55732) & 表格界面名称, MsgBoxStyle.Information, ResourceProvider.MessageTable.GetString(380))
            Else
                result = True
            End If
        Catch ex As Exception
            RefreshWorkbook()
        End Try
        Return result
    End Function

    '返回选中区域的单元格数量
    Public Function CountRangeCells(ByRef Sht As Excel.Range) As Long
        Dim value As Long = 0
        Dim rng As Long = 0
        Dim rngCol As Long = 0
        Try
            Dim i As Integer
            Dim areasNum As Integer

            If Sht IsNot Nothing Then
                areasNum = Sht.Areas.Count
                For i = 1 To areasNum
                    rng = Sht.Areas(i).Rows.Count
                    rngCol = GetRangeCount(Sht.Areas(i).Columns)

                    value = value + rng * rngCol
                Next i
            End If

        Catch ex As Exception
            AppContext.AddinGlobals.ReportError()
        End Try
        Return value
    End Function

    '返回FindStr在原始字符串oldStr中出现的第n个位置编号。
    Public Function FindNthOccurrence(ByVal oldStr As String, ByVal FindStr As String, ByVal n As Integer) As Integer
        Dim foundIndex As Integer = 0
        Dim index As Integer = 0
        Dim count As Integer = 0
        Dim oldLength As Integer = Len(oldStr)

        Try
            If n <= 0 Then Return 0

            Do While oldStr.Contains(FindStr)
                index = InStr(oldStr, FindStr)
                count = count + 1

                If count = 1 Then
                    foundIndex = index
                Else
                    foundIndex = foundIndex + index - 1 + Len(FindStr)
                End If

                If count = n Then Exit Do

                oldStr = Right(oldStr, Len(oldStr) - (index - 1) - Len(FindStr))
            Loop

            If count > 0 Then
                If n > count Then
                    foundIndex = oldLength
                End If
            End If
        Catch ex As Exception
            AppContext.AddinGlobals.ReportError()
        End Try
        Return foundIndex
    End Function

End Module
End Namespace
