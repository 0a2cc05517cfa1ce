' Shared helpers for an Excel add-in. PickFiles shows a folder or multi-file dialog and returns
' the chosen paths whose extension appears in a bar-separated list; it remembers the last folder
' under the "默认路径" setting. ValidatePrefix checks whether a filter text names a .csv, and
' GetUsedRange narrows a worksheet's used range. Each method catches its own exceptions and
' returns the result it held at that point.
Imports System.IO
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop.Excel
Namespace ExcelTools
Partial Module ExcelHelpers
    '**通用函数 获取文件列表
    '第一个参数：bselectfolder 是否选择文件夹:true-选择文件夹 false-打开选择文件窗口
    '第二个参数:bisChildDir 是否查找子目录：true-包含子目录文件 false-不包含子目录文件
    '第三个参数:suffix 过滤后缀名 (单个文件后缀名格式为 "|.pdf|"  (多个文件类型的文件后缀名格式"|.txt|.pdf|.doc|.docx|.xls|.xlsx|" )
    '第四个参数:defaultpath 默认文件夹
    '第五个参数:title 对话窗标题:默认为"请选择文件夹"、请选择要转换的文件
    Public Function PickFiles(bselectfolder As Boolean, bisChildDir As Boolean, suffix As String, Optional defaultpath As String = "", Optional foldertitle As String = "请选择文件夹：", Optional filestitle As String = "请选择一个或多个文档") As List(Of String)
        Dim resultList As List(Of String) = New List(Of String)
        Dim paths As String() = Nothing

        Try
            ' Splitting "|.xls|.xlsx|" gives "", ".xls", ".xlsx" and "". The loop therefore builds
            ' "*;*.xls;*.xlsx;*;", and the next line drops only the final semicolon, leaving
            ' "*;*.xls;*.xlsx;*".
            Dim suffixArray = suffix.Split("|"c)
            Dim extsrt As String = ""
            For Each str As String In suffixArray
                extsrt = extsrt & "*" & str & ";"
            Next
            extsrt = Left(extsrt, Len(extsrt) - 1)   '如:"*.xls;*.xlsx;" -> *.xls;*.xlsx
            If bselectfolder Then   '选择文件夹
                Dim folderdig As FolderBrowserDialog = New FolderBrowserDialog
                ' The previously saved folder is preselected only if it still exists; after OK,
                ' the chosen folder replaces it.
                Dim tmppath As String = ExcelHost.AddinGlobals.ReadSetting("默认路径")
                If My.Computer.FileSystem.DirectoryExists(tmppath) Then
                    folderdig.SelectedPath = tmppath
                End If
                folderdig.Description = foldertitle
                If folderdig.ShowDialog() = DialogResult.OK Then
                    tmppath = folderdig.SelectedPath
                    ExcelHost.AddinGlobals.SaveSetting("默认路径", tmppath)
                Else
                    ' Cancelling the folder dialog returns the empty list, while cancelling the
                    ' file dialog leaves paths as Nothing, which is caught below.
                    Return resultList
                End If
                ' Every file is listed with the pattern "*"; extensions are filtered only in the
                ' loop below.
                paths = SearchFiles(tmppath, CType(IIf(bisChildDir = False, FileIO.SearchOption.SearchTopLevelOnly, FileIO.SearchOption.SearchAllSubDirectories), FileIO.SearchOption), {"*"}).ToArray
            Else
                '选择文件
                Dim filedig As OpenFileDialog = New OpenFileDialog
                Dim tmppath As String = ExcelHost.AddinGlobals.ReadSetting("默认路径")
                If My.Computer.FileSystem.DirectoryExists(tmppath) Then
                    filedig.InitialDirectory = tmppath
                End If
                filedig.Filter = "文档|" & extsrt & ";" & extsrt   'filter必须为"文档|*.doc"
                filedig.Title = filestitle
                filedig.Multiselect = True
                If filedig.ShowDialog() = DialogResult.OK Then
                    ' The saved folder is taken from the first selected file's parent, with any
                    ' trailing backslash removed.
                    tmppath = ExcelHost.AddinGlobals.GetParentPath(filedig.FileName)
                    If tmppath.EndsWith("\") Then tmppath = Left(tmppath, Len(tmppath) - 1)
                    ExcelHost.AddinGlobals.SaveSetting("默认路径", tmppath)
                    paths = filedig.FileNames
                End If
            End If
            If paths Is Nothing Then Return resultList

            For Each filename As String In paths
                If Not Path.GetFileName(filename).Equals("") Then
                    For Each suffixitem As String In suffixArray
                        ' Split leaves empty pieces from the outer bars; these are skipped, so a
                        ' file with no extension does not match them. A path
                        ' equal to defaultpath is never added.
                        If Trim(suffixitem) <> "" AndAlso Trim(Path.GetExtension(filename)) = Trim(suffixitem) AndAlso filename <> defaultpath Then
                            ' A path is added only once, even if repeated suffix entries such as
                            ' "|.pdf|.pdf|" match it twice.
                            If Not resultList.Contains(filename) Then resultList.Add(filename)
                        End If
                    Next
                End If
            Next

            resultList = resultList.ToArray.ToList
        Catch ex As Exception
            ' On error the message is shown, and the paths collected so far are still returned.
            ExcelHost.ExcelHost.MsgboxEx()
        End Try
        Return resultList
    End Function

    Public Function ValidatePrefix(filtertext As String) As Boolean
        Dim bexists As Boolean
        Try
            filtertext = Trim(filtertext)
            ' A text ending in ".csv", or in ".csv" plus one more character such as "data.csv*",
            ' counts as valid.
            If Right(filtertext, 4) = ".csv" Then
                bexists = True
            ElseIf Left(Right(filtertext, 5), 4) = ".csv" Then
                bexists = True
            ElseIf ExcelHost.ExcelHost.CompatibilityMode Then
                If Right(filtertext, 3) = "" Then bexists = True
            End If
        Catch ex As Exception
            Cleanup()
        End Try

        Return bexists
    End Function

    '返回Excel工作表的非空单元格区间
    Public Function GetUsedRange(ByRef mysheet As Worksheet, Optional performance As Boolean = False) As Range
        Dim truerange As Range = Nothing, lastrange As Range
        Dim bstop As Boolean

        Try
            If mysheet Is Nothing Then Return truerange
            truerange = mysheet.UsedRange
            bstop = True
            If performance Then
                ' Trimming is skipped only when performance is requested and the used range holds
                ' fewer than 10000 cells.
                If CountRangeCells(truerange) < 10000 Then bstop = False
            End If
            If bstop Then
                lastrange = mysheet.Cells(GetLastRow(mysheet, 0), GetLastColumn(mysheet))
                ' The used range is cut to the block running from its first cell to the cell at
                ' the row from GetLastRow and the column from GetLastColumn. Any used rows or
                ' columns beyond that block are dropped.
                truerange = ExcelHost.ExcelHost.ExcelApp.Intersect(truerange, mysheet.Range(mysheet.UsedRange.Cells(1), lastrange))
            End If
        Catch ex As Exception
            Cleanup()
        End Try
        Return truerange
    End Function

End Module
End Namespace
