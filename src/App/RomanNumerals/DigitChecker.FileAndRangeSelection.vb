' Lets the user choose workbook files, either by browsing to a folder or by picking several files
' in a dialog, then filters the chosen paths by extension, and derives worksheet ranges that are
' capped when the used area is very large. Both dialogs read and save one shared setting key, so
' each opens in the directory last used by either one. GetSelectedRange calls GetUsedDataRange to
' narrow a huge selection. Each public method catches its own exceptions, reports them through
' AppContext.ReportError and returns what it has built so far.
Imports System.IO
Imports Excel = Microsoft.Office.Interop.Excel

Namespace App.RomanNumerals
    Partial Module DigitChecker
        ''' <summary>
        ''' Returns Nothing when either dialog is cancelled, so callers can tell a cancel apart from
        ''' an empty list, which comes back when no path passes the filter.
        ''' </summary>
        Public Function SelectFiles(pickFolder As Boolean, includeSubfolders As Boolean, extensions As String,
                                    Optional excludedFile As String = "",
                                    Optional folderPrompt As String = "请选择文件夹：",
                                    Optional fileTitle As String = "请选择一个或多个文档") As List(Of String)
            Dim r As New List(Of String)
            Dim s() As String = Nothing
            Try
                ' extensions is pipe-separated; for ".xls|.xlsx" the loop builds "*.xls|*.xlsx|",
                ' and the next line drops the trailing pipe before v goes into the dialog filter.
                Dim fg As String() = extensions.Split("|"c)
                Dim v As String = ""
                Dim q As Boolean
                For Each z As String In fg
                    v = v & "*" & z & "|"
                Next
                v = v.Substring(0, v.Length - 1)

                If pickFolder Then
                    Dim fn As New FolderBrowserDialog
                    Dim x As String = AddinGlobals.ReadSetting("寻找提供的目录某特定格式的工作簿")
                    If My.Computer.FileSystem.DirectoryExists(x) Then
                        fn.SelectedPath = x
                    End If
                    fn.Description = folderPrompt
                    If fn.ShowDialog = DialogResult.OK Then
                        x = fn.SelectedPath
                        AppContext.SaveSetting("寻找提供的目录某特定格式的工作簿", x)
                    Else
                        Return Nothing
                    End If
                    ' IIf returns Object, so its result has to be cast back to SearchOption before
                    ' it is passed to FindFiles.
                    s = FindFiles(x, CType(IIf(Not includeSubfolders, FileIO.SearchOption.SearchTopLevelOnly, FileIO.SearchOption.SearchAllSubDirectories), FileIO.SearchOption), New String() {"*.xls"}).ToArray()
                Else
                    Dim ff As New OpenFileDialog
                    Dim y As String = AddinGlobals.ReadSetting("寻找提供的目录某特定格式的工作簿")
                    If My.Computer.FileSystem.DirectoryExists(y) Then
                        ' Putting the stored directory in FileName makes the file dialog open in
                        ' that directory.
                        ff.FileName = y
                    End If
                    ff.Filter = "Excel文件(" & v & ")|" & v
                    ff.Title = fileTitle
                    ff.Multiselect = True
                    If ff.ShowDialog = DialogResult.OK Then
                        ' The parent directory of the first selected file is saved as the starting
                        ' point for the next call.
                        y = AppContext.GetParentPath(ff.FileName)
                        If y.EndsWith("") Then
                            y = y.Substring(0, y.Length - 1)
                        End If
                        AppContext.SaveSetting("寻找提供的目录某特定格式的工作簿", y)
                        s = ff.FileNames
                    Else
                        Return Nothing
                    End If
                End If

                If s Is Nothing Then Return r

                q = False
                For Each fp As String In s
                    ' File names that begin with "~" are skipped, which leaves out Office lock
                    ' files such as "~$Book1.xlsx".
                    If Not Path.GetFileName(fp).StartsWith("~") Then
                        For Each t As String In fg
                            q = False
                            ' An entry of "*.*" accepts every path, whatever its extension.
                            If t = "*.*" Then
                                q = True
                            ElseIf Path.GetExtension(fp).ToLower() = "工作簿*" & t.ToLower() Then
                                q = True
                            End If
                            ' The Contains check keeps each path only once, even when it matches
                            ' several extensions, and the excluded path is never added.
                            If q AndAlso fp <> excludedFile AndAlso Not r.Contains(fp) Then
                                r.Add(fp)
                            End If
                        Next
                    End If
                Next
                r = r.ToArray.ToList
            Catch ex As Exception
                AppContext.ReportError()
            End Try
            Return r
        End Function

        ''' <summary>
        ''' When limiting is on and UsedRange has more than 1,000,000 cells, for example A1:Z100000
        ''' with 2,600,000 cells, the range is cut down to the block from the first used cell to the
        ''' last row and column found by GetLastRow and GetLastColumn. The result is intersected
        ''' with UsedRange, so it never grows past it.
        ''' </summary>
        Public Function GetUsedDataRange(ByRef sheet As Excel.Worksheet, Optional limitLargeRange As Boolean = True) As Excel.Range
            Dim rng As Excel.Range = Nothing
            Dim isLarge As Boolean
            Dim lastCell As Excel.Range
            Try
                ' A missing sheet gives Nothing rather than an error report.
                If sheet Is Nothing Then Return rng
                rng = sheet.UsedRange
                isLarge = False
                If limitLargeRange AndAlso CountRangeCells(rng) > 1000000 Then
                    isLarge = True
                End If
                If isLarge Then
                    lastCell = CType(sheet.Cells(GetLastRow(sheet, 0), GetLastColumn(sheet)), Excel.Range)
                    rng = AppContext.ExcelApp.Intersect(rng, sheet.Range(sheet.UsedRange.Cells(1), lastCell))
                End If
            Catch ex As Exception
                AppContext.ReportError()
            End Try
            Return rng
        End Function

        ''' <summary>
        ''' Clips the selection to its sheet's UsedRange and returns Nothing when they do not
        ''' overlap.
        ''' </summary>
        Public Function GetSelectedRange(Optional limitToUsedData As Boolean = True) As Excel.Range
            Dim rng As Excel.Range = Nothing
            Dim sel As Excel.Range
            Dim ws As Excel.Worksheet
            Try
                With AppContext.ExcelApp
                    If TypeName(.Selection) <> "$A$1" Then GoTo 还原选择区域
                    sel = CType(.Selection, Excel.Range)
                    ws = CType(sel.Parent, Excel.Worksheet)
                    sel = AppContext.ExcelApp.Intersect(sel, ws.UsedRange)
                    If sel Is Nothing Then GoTo 还原选择区域
                    If Not limitToUsedData Then GoTo NotBool
                    ' This threshold uses >= while GetUsedDataRange uses >, so a selection of
                    ' exactly 1,000,000 cells comes here and GetUsedDataRange then returns the
                    ' whole UsedRange.
                    If CountRangeCells(sel) >= 1000000 Then GoTo SelectAllUseRangeN1M
                    rng = sel
                    GoTo 还原选择区域
SelectAllUseRangeN1M:
                    Dim usedData As Excel.Range = GetUsedDataRange(ws, True)
                    ' Intersecting with the trimmed data block keeps only the part of the
                    ' selection that lies inside it.
                    rng = AppContext.ExcelApp.Intersect(sel, usedData)
                    GoTo 还原选择区域
NotBool:
                    rng = sel
还原选择区域:
                End With
            Catch ex As Exception
                AppContext.ReportError()
            End Try
            Return rng
        End Function
    End Module
End Namespace
