' Lets the user pick a folder in a dialog and returns the files in it. PickFolders remembers the
' chosen folder through the add-in settings, then calls GetFilesSorted, which returns the files in
' the order set by a custom comparer. GetErrorMessage turns a few numeric error codes into
' readable messages, and FormatDuration renders a TimeSpan as days, hours and minutes. Every
' routine catches its own exceptions, reports them through ExcelHost.AddinGlobals.ReportError and
' returns the result it had built so far.
Namespace ExcelTools
Partial Module ExcelHelpers


#Region "文件和文件夹和磁盘操作"

    ''' <summary>
    ''' Returns Nothing when the dialog is cancelled, when no file is found, or when the filter
    ''' leaves nothing. A True a searches all subfolders, and b is passed on as the wildcard.
    ''' </summary>
    Public Function PickFolders(a As Boolean, Optional b As String = "", Optional e As String = "请选择文件夹：") As String()
        Dim m As String() = Nothing
        Try
            Dim dialog As New System.Windows.Forms.FolderBrowserDialog
            Dim o As String = CStr(LookupValue(""))
            ' The last saved folder is preselected only if it still exists on disk.
            If My.Computer.FileSystem.DirectoryExists(o) Then
                dialog.SelectedPath = o
            End If
            dialog.Description = ""
            dialog.ShowNewFolderButton = False
            If dialog.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
                Return Nothing
            End If
            o = dialog.SelectedPath
            ' The choice is saved before listing, so it is remembered even if no files turn up.
            ExcelHost.AddinGlobals.SaveSetting("", o)
            m = GetFilesSorted(o, CType(IIf(Not a, FileIO.SearchOption.SearchTopLevelOnly, FileIO.SearchOption.SearchAllSubDirectories), FileIO.SearchOption), If(b = "", "", b)).ToArray
            If m.Length = 0 Then
                Return Nothing
            End If
            If b = "" Then
                Dim r As New List(Of String)
                ' Each lowercased path is tested against five Like patterns in turn and is added
                ' once for every pattern it matches.
                For Each y As String In m
                    If LCase(y) Like "" Then
                        r.Add(y)
                    End If
                    If LCase(y) Like "" Then
                        r.Add(y)
                    End If
                    If LCase(y) Like "" Then
                        r.Add(y)
                    End If
                    If LCase(y) Like "" Then
                        r.Add(y)
                    End If
                    If LCase(y) Like "" Then
                        r.Add(y)
                    End If
                Next
                If r.Count > 0 Then
                    m = r.ToArray
                Else
                    m = Nothing
                End If
            End If
        Catch ex As Exception
            ExcelHost.AddinGlobals.ReportError()
        End Try
        Return m
    End Function

    ''' <summary>
    ''' Searches folder a for files matching the wildcards and returns them as a read-only list
    ''' sorted by Comparer按资源管理器文件名称排序.
    ''' </summary>
    Public Function GetFilesSorted(a As String, b As Microsoft.VisualBasic.FileIO.SearchOption, ParamArray wildcards() As String) As System.Collections.ObjectModel.ReadOnlyCollection(Of String)
        Dim cpy2 = New System.Collections.Generic.List(Of String)
        Dim collection = New System.Collections.ObjectModel.ReadOnlyCollection(Of String)(cpy2)

        Try


            Dim oSystemDiskPath = System.Environment.GetFolderPath(Environment.SpecialFolder.Windows)
            ' Keeps the drive root of the Windows folder, e.g. "C:\" from "C:\Windows". The
            ' comparison uppercases a and also tries it with a trailing backslash, so both "c:"
            ' and "C:\" count as that root.
            oSystemDiskPath = oSystemDiskPath.Substring(0, 3)
            If UCase(a) = oSystemDiskPath OrElse UCase(a) & "\" = oSystemDiskPath Then
                If b = FileIO.SearchOption.SearchAllSubDirectories Then
                    ' Only a recursive search of the system drive root asks this question;
                    ' answering No returns the empty list.
                    If MsgBox("已知您搜索的为C盘，遍历子目录速度会非常慢，是否仍进行搜索？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "") = MsgBoxResult.No Then
                        Return collection
                    End If
                End If
            End If

            cpy2.AddRange(My.Computer.FileSystem.GetFiles(a, FileIO.SearchOption.SearchTopLevelOnly, wildcards))
            If b = FileIO.SearchOption.SearchAllSubDirectories Then
                ' Each immediate subfolder is searched on its own inside a Try, so one unreadable
                ' subfolder is skipped instead of aborting the whole search.
                Dim dirArray = System.IO.Directory.GetDirectories(a)
                For Each sDir In dirArray
                    Try
                        cpy2.AddRange(My.Computer.FileSystem.GetFiles(sDir, FileIO.SearchOption.SearchAllSubDirectories, wildcards))
                    Catch ex As Exception
                    End Try
                Next
            End If
            ' A list of zero or one files needs no sorting.
            If cpy2.Count > 1 Then
                Dim arr = cpy2.ToArray
                Array.Sort(arr, New EXCEL必备工具箱.Comparer按资源管理器文件名称排序)
                cpy2 = arr.ToList
            End If
            ' If an exception occurs before this line, the initial wrapper is returned, and it
            ' still shows whatever files the list already holds.
            collection = New System.Collections.ObjectModel.ReadOnlyCollection(Of String)(cpy2)
        Catch ex As Exception
            ExcelHost.AddinGlobals.ReportError()
        End Try
        Return collection
    End Function
#End Region


#Region "其他函数"
    ''' <summary>
    ''' Codes listed in the Select Case are replaced by message text; any other value, and Nothing,
    ''' come back unchanged.
    ''' </summary>
    Public Function GetErrorMessage(a As Object, Optional b As Boolean = True) As Object
        Dim s As Object = a
        Try
            If a Is Nothing Then
                Return s
            End If
            If TypeName(a) = "" Then
                Select Case a
                    Case -2146826288
                        s = "无效的过程调用。"
                    Case -2146826281
                        s = "对象变量没有创建。"
                    Case -2146826273
                        s = "Length属性值无效。"
                    Case -2146826265
                        s = "数组索引越界。"
                    Case -2146826259
                        s = "无效的参数"
                    Case -2146826252
                        s = "索引或名称不属于集合的成员。"
                    Case -2146826246
                        s = "无效的过程调用或参数。"
                End Select
            ElseIf b Then
                If TypeName(s) = "" Then
                    If IsNumeric(s) Then
                        s = "" & s
                    End If
                    If s = "" Then
                        s = ""
                    End If
                End If
            End If
        Catch ex As Exception
            ExcelHost.AddinGlobals.ReportError()
        End Try
        Return s
    End Function


#End Region

    ''' <summary>
    ''' Seconds are dropped: 1 day 2 h 5 m gives "1天2小时5分", 3 h 0 m gives "3小时0分", and 45 s gives
    ''' "0分". Although a is passed ByRef, it is only read, never changed.
    ''' </summary>
    Public Function FormatDuration(ByRef a As TimeSpan) As String
        Dim temp As String = ""
        Try
            If a.Days > 0 Then
                temp = a.Days & "天" & a.Hours & "小时" & a.Minutes & "分"
            ElseIf a.Hours > 0 Then
                temp = a.Hours & "小时" & a.Minutes & "分"
            Else
                temp = a.Minutes & "分"
            End If
        Catch ex As Exception
            ExcelHost.AddinGlobals.ReportError()
        End Try
        Return temp
    End Function

End Module


End Namespace
