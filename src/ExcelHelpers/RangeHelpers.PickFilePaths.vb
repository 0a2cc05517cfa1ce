' Lets the user pick files, either by choosing a folder or by multi-selecting in a file dialog,
' then filters the chosen paths by a pipe-separated extension list; it also narrows a worksheet's
' used range when that range is very large. Both dialogs start in a folder read from a stored
' setting and save the chosen folder back to it, so the next call reopens there. Errors in either
' function go to the host's error reporter, and the function returns whatever it had built so far.
Imports Microsoft.Office.Interop.Excel

Namespace ExcelHelpers
Partial Module RangeHelpers
    Public Function PickFilePaths(ByVal 包含子文件 As Boolean, 批量编辑 As Boolean, ByVal 包含扩展名 As String, Optional 排除扩展名 As String = "", Optional folder_Name文件夹描述 As String = "请选择文件夹：", Optional files_Name文件描述 As String = "请选择一个或多个文档") As List(Of String)
        Dim 一致文件 As New List(Of String)
        Dim files_Name() As String = Nothing
        Try
            ' The extension list is split on '|', so "xlsx|xls" gives two entries; this one array
            ' builds the dialog filter text and is also used later for matching.
            Dim 包含扩展名集合() As String = 包含扩展名.Split("|"c)
            Dim StrFilters As String = ""
            For i As Integer = 0 To 包含扩展名集合.Length - 1
                ' Each entry becomes "*.ext" plus a separator, and the next step trims the last
                ' separator, so "xlsx|xls" yields "*.xlsx、*.xls".
                StrFilters += "*." & 包含扩展名集合(i) + "、"
            Next
            StrFilters = Left(StrFilters, StrFilters.Length - 1)
            If 包含子文件 Then
                Dim folder_Name文件夹 As New FolderBrowserDialog
                Dim folder_Path文件夹路径 As String = ExcelHost.ApplicationState.ReadSetting(StringResources.ComponentInitializer.GetString(17074))
                If My.Computer.FileSystem.DirectoryExists(folder_Path文件夹路径) Then folder_Name文件夹.SelectedPath = folder_Path文件夹路径
                folder_Name文件夹.Description = folder_Name文件夹描述
                If folder_Name文件夹.ShowDialog() = DialogResult.OK Then
                    folder_Path文件夹路径 = folder_Name文件夹.SelectedPath
                    ExcelHost.ApplicationState.SaveSetting(StringResources.ComponentInitializer.GetString(17074), folder_Path文件夹路径)
                Else
                    ' Cancelling returns Nothing, not an empty list, so callers can tell a cancel
                    ' apart from a search that found no matching files.
                    Return Nothing
                End If
                ' The batch flag sets recursion: False scans only the top folder, True walks all
                ' subdirectories. The "*" pattern takes every file, and extension filtering
                ' happens below.
                files_Name = FindFiles(folder_Path文件夹路径, CType(IIf(Not 批量编辑, FileIO.SearchOption.SearchTopLevelOnly, FileIO.SearchOption.SearchAllSubDirectories), FileIO.SearchOption), "*").ToArray()
            Else
                Dim files_Name文件 As New OpenFileDialog
                Dim files_Path文件夹路径 As String = ExcelHost.ApplicationState.ReadSetting(StringResources.ComponentInitializer.GetString(17074))
                If My.Computer.FileSystem.DirectoryExists(files_Path文件夹路径) Then files_Name文件.InitialDirectory = files_Path文件夹路径
                Dim subdirs As String = StringResources.ComponentInitializer.GetString(56334) & StrFilters & StringResources.ComponentInitializer.GetString(56348) & StrFilters
                files_Name文件.Filter = subdirs
                files_Name文件.Title = files_Name文件描述
                files_Name文件.Multiselect = True
                If files_Name文件.ShowDialog() = DialogResult.OK Then
                    ' The folder of the selected file is stored as the new start folder; if it
                    ' ends with a resource-defined string, its last character is dropped first.
                    Dim xObj As String = ExcelHost.ApplicationState.GetFolderPath(files_Name文件.FileName)
                    If xObj.EndsWith(StringResources.ComponentInitializer.GetString(382)) Then xObj = Left(xObj, xObj.Length - 1)
                    ExcelHost.ApplicationState.SaveSetting(StringResources.ComponentInitializer.GetString(17074), xObj)
                    files_Name = files_Name文件.FileNames
                Else
                    Return Nothing
                End If
            End If
            If files_Name Is Nothing Then Return 一致文件
            Dim bool As Boolean = False
            For Each 文件全名 As String In files_Name
                ' Files whose names start with a resource-defined prefix are skipped entirely.
                If Not IO.Path.GetFileName(文件全名).StartsWith(StringResources.ComponentInitializer.GetString(16738)) Then
                    For Each 扩展名 As String In 包含扩展名集合 '在包含的扩展名内
                        bool = False
                        ' An entry of "*" accepts any extension. Otherwise the lowercased
                        ' extension must equal a resource prefix joined to the lowercased entry,
                        ' so matching ignores case.
                        If 扩展名 = "*" Then
                            bool = True
                        ElseIf IO.Path.GetExtension(文件全名).ToLower() = StringResources.ComponentInitializer.GetString(16746) & 扩展名.ToLower() Then
                            bool = True
                        End If
                        ' The Contains check keeps each path only once, even when several entries
                        ' match it, for example with "*|xlsx".
                        If bool AndAlso 文件全名 <> 排除扩展名 AndAlso Not 一致文件.Contains(文件全名) Then
                            一致文件.Add(文件全名)
                        End If
                    Next
                End If
            Next
            一致文件 = 一致文件.ToArray.ToList
        Catch ex As Exception
            ExcelHost.ApplicationState.ReportError()
        End Try
        Return 一致文件
    End Function
    '-------------自定义-select range-------------
    Public Function GetUsedDataRange(ByRef work_sheet_name工作表 As Worksheet, Optional boolean_是否只查所有 As Boolean = True) As Range
        Dim bool_非法 As Boolean
        Dim rng As Range = Nothing
        Dim last_cell As Range
        Try
            If work_sheet_name工作表 Is Nothing Then
                Return rng
            End If
            rng = work_sheet_name工作表.UsedRange
            bool_非法 = False
            If boolean_是否只查所有 Then
                ' The range counts as oversized only when this check is requested and the used
                ' range holds more than a million cells.
                If CountRangeCells(rng) > 1000000 Then bool_非法 = True
            End If
            If bool_非法 Then
                ' An oversized range is cut to the block running from the used range's first cell
                ' to the cell at the last used row and last column, intersected with the original
                ' used range.
                last_cell = CType(work_sheet_name工作表.Cells(GetLastUsedRow(work_sheet_name工作表, 0), GetLastColumn(work_sheet_name工作表)), Range)
                rng = ExcelHost.ApplicationState.ExcelApp.Intersect(rng, work_sheet_name工作表.Range(work_sheet_name工作表.UsedRange.Cells(1), last_cell))
            End If
        Catch ex As Exception
            ExcelHost.ApplicationState.ReportError()
        End Try
        ' Returns Nothing when the sheet is Nothing; otherwise returns the used range, which is
        ' narrowed only in the oversized case.
        Return rng
    End Function
End Module
End Namespace
