' Finds the worksheet names of a workbook file and gathers workbook paths from a folder.
' GetSheetNames tries three routes in turn: reading the file as a zip package through xmlClass,
' querying the OleDb schema, and opening the file in the running Excel. Each route runs only while
' no earlier one has produced a result. GetExcelFilePaths asks for a folder when none is given and
' remembers the choice in a setting. On an outer failure, both functions call RestoreExcelState
' and return whatever they have collected so far.
Imports System.Data.OleDb
Imports System.Text
Imports System.Windows.Forms
Imports Microsoft.Office.Interop.Excel

Namespace ExcelHelpers
    Partial Module RangeHelpers
        '获取工作簿中所有的工作表名称
        Public Function GetSheetNames(path As String) As String()
            ' Stays Nothing until a route succeeds, so the first route to succeed decides the
            ' result.
            Dim sheetNames As String() = Nothing
            Try
                path = Trim(path)
                ' A blank or whitespace-only path returns Nothing before any file access.
                If path = "" Then
                    Return Nothing
                End If

                ' This inner Try swallows errors, so a file the zip reader rejects falls through
                ' to the OleDb route.
                Try
                    If LCase(path).EndsWith("") OrElse LCase(path).EndsWith("") Then
                        Using zip As New Ionic.Zip.ZipFile(path, Encoding.Default)
                        Dim appClass As New EXCEL必备工具箱.xmlClass(zip)
                        sheetNames = appClass.GetSheetNameDic(True).Keys.ToArray
                        zip.Dispose()
                        DisposeXmlHandle(appClass)
                        End Using
                    End If
                Catch ex As Exception
                End Try

                ' The OleDb route is skipped entirely when the OleDbDisabled flag is set.
                If sheetNames Is Nothing AndAlso Not ExcelHost.ApplicationState.OleDbDisabled Then
                    Try
                        Dim tableNames As New List(Of String)
                        Dim sheetName As String = ""
                        Dim ext As String = ExcelHost.ApplicationState.GetFileExtension(LCase(path), False)
                        Dim connStr As String = String.Empty
                        ' If the extension matches neither branch, connStr stays empty and Open
                        ' throws; the catch then leaves sheetNames Nothing, so the Excel route
                        ' runs.
                        If ext = "" Then
                            connStr = "" & path & ""
                        ElseIf Len(ext) = 4 AndAlso ext.StartsWith("") Then
                            connStr = "" & path & ""
                        End If
                        Using conn As New OleDbConnection(connStr)
                        conn.Open()
                        For i As Integer = 0 To conn.GetSchema("").Rows.Count - 1
                            sheetName = conn.GetSchema("").Rows(i)("").ToString
                            ' Strips the first and last character when the name is longer than 2,
                            ' so a 7-character name keeps its middle 5.
                            If sheetName.StartsWith("") AndAlso sheetName.EndsWith("") AndAlso Len(sheetName) > 2 Then
                                sheetName = Mid(sheetName, 2, Len(sheetName) - 2)
                            End If
                            ' Only names that pass this suffix check are kept, with their final
                            ' character dropped, and a repeated name is listed once.
                            If sheetName.EndsWith("") Then
                                sheetName = Left(sheetName, Len(sheetName) - 1)
                                If Not tableNames.Contains(sheetName) Then
                                    tableNames.Add(sheetName)
                                End If
                            End If
                        Next
                        conn.Close()
                        End Using
                        ' With no qualifying rows this is an empty array rather than Nothing, so
                        ' the Excel route is not tried.
                        sheetNames = tableNames.ToArray
                        tableNames = Nothing
                    Catch ex As Exception
                    End Try
                End If

                If sheetNames Is Nothing Then
                    Dim wb As Workbook = Nothing
                    Dim openNames As List(Of String) = GetWorkbookNames(True)
                    ' A workbook already open under this full path is reused by file name and is
                    ' left open afterwards.
                    If openNames.Contains(path) Then
                        wb = ExcelHost.ApplicationState.ExcelApp.Workbooks(IO.Path.GetFileName(path))
                    Else
                        Dim activeSheet As Worksheet = CType(ExcelHost.ApplicationState.ExcelApp.ActiveSheet, Worksheet)
                        ' KeepActiveSheet receives the current active sheet before Workbooks.Open
                        ' can change which sheet is active.
                        KeepActiveSheet(activeSheet, True)
                        wb = ExcelHost.ApplicationState.ExcelApp.Workbooks.Open(path, False)
                    End If
                    Dim sheetList As New List(Of String)
                    For Each sh As Worksheet In wb.Worksheets
                        sheetList.Add(sh.Name)
                    Next
                    sheetNames = sheetList.ToArray
                    ' Closes without saving, and only when this call opened the workbook.
                    If Not openNames.Contains(path) Then
                        wb.Close(False)
                    End If
                End If
            Catch ex As Exception
                ExcelHost.AddinGlobals.RestoreExcelState()
            End Try
            Return sheetNames
        End Function

        ''' <summary>
        ''' Returns Nothing when the folder dialog is cancelled or when the search finds no files.
        ''' </summary>
        Public Function GetExcelFilePaths(folderPath As String, includeSubfolders As Boolean, Optional fileType As String = "", Optional prompt As String = "请选择文件夹：") As List(Of String)
            Dim files As List(Of String) = Nothing
            Try
                If folderPath = "" Then
                    Dim dialog As New FolderBrowserDialog
                    ' The dialog starts at the saved folder only if that directory still exists,
                    ' and the chosen folder is saved back.
                    folderPath = ExcelHost.ApplicationState.ReadSetting("")
                    If My.Computer.FileSystem.DirectoryExists(folderPath) Then
                        dialog.SelectedPath = folderPath
                    End If
                    dialog.Description = ""
                    dialog.ShowNewFolderButton = False
                    If dialog.ShowDialog() = DialogResult.OK Then
                        folderPath = dialog.SelectedPath
                        ExcelHost.AddinGlobals.SaveSetting("", folderPath)
                    Else
                        Return Nothing
                    End If
                End If
                ' IIf returns Object, so CType converts it back to the search option: top level
                ' only, or all subdirectories.
                files = FindFiles(folderPath, CType(IIf(Not includeSubfolders, FileIO.SearchOption.SearchTopLevelOnly, FileIO.SearchOption.SearchAllSubDirectories), FileIO.SearchOption), New String() {If(fileType = "", "", fileType)}).ToList
                If files.Count = 0 Then
                    Return Nothing
                End If
                ' Without a fileType, the search results are narrowed to paths passing the suffix
                ' checks below.
                If fileType = "" Then
                    Dim filtered As New List(Of String)
                    For Each file As String In files
                        If file.ToLower.EndsWith("") Then
                            filtered.Add(file)
                        End If
                        If file.ToLower.EndsWith("") Then
                            filtered.Add(file)
                        End If
                        If file.ToLower.EndsWith("") Then
                            filtered.Add(file)
                        End If
                        If file.ToLower.EndsWith("") Then
                            filtered.Add(file)
                        End If
                        If file.ToLower.EndsWith("") Then
                            filtered.Add(file)
                        End If
                    Next
                    files.Clear()
                    files = filtered
                End If
            Catch ex As Exception
                ' After a failure, files is returned as it stood, which may still be Nothing.
                ExcelHost.AddinGlobals.RestoreExcelState()
            End Try
            Return files
        End Function
    End Module
End Namespace
