' Reads the worksheet names of a workbook file and lists files in a folder. GetSheetNames tries up
' to three readers in turn: the file as a zip archive, then an OleDb schema query, then the
' workbook opened in the running Excel instance. Each later stage runs only while the result is
' still Nothing, and failures in the first two stages are swallowed so the next can try. FindFiles
' can ask the user for a folder, remembering the last choice in a setting, then hands the search
' to another FindFiles overload and keeps only Excel-type names when no mask is given.
Imports System.Data.OleDb
Imports System.IO
Imports Ionic.Zip
Imports Excel = Microsoft.Office.Interop.Excel

Namespace App.RomanNumerals
Partial Module DigitChecker

    Public Function GetSheetNames(ByVal xlsx路径 As String) As String()
        Dim sheetNames As String() = Nothing
        Try
            ' Trimming comes before the empty check, so a path of only spaces returns Nothing
            ' without trying any reader.
            xlsx路径 = Trim(xlsx路径)
            If xlsx路径 = "" Then Return Nothing
            Try
                ' Only two extensions, taken from resource texts, go through the zip reader; any
                ' other file falls straight to the OleDb stage.
                If Path.GetExtension(xlsx路径).EndsWith(ResourceProvider.MessageTable.GetText(54920)) OrElse
                   Path.GetExtension(xlsx路径).EndsWith(ResourceProvider.MessageTable.GetText(54934)) Then
                    Dim zipArchive As ZipFile
                    zipArchive = New ZipFile(xlsx路径, System.Text.Encoding.GetEncoding("gb2312"))
                    Dim sheetReader As EXCEL必备工具箱.xmlClass = Nothing
                    Try
                        sheetReader = New EXCEL必备工具箱.xmlClass(zipArchive)
                        sheetNames = sheetReader.GetSheetNameDic(True).Keys.ToArray
                    Finally
                        ' The Finally block releases the archive and the reader even when reading
                        ' the names throws.
                        zipArchive.Dispose()
                        If sheetReader IsNot Nothing Then sheetReader.Dispose()
                    End Try
                End If
            Catch ex As Exception

            End Try

            ' The OleDb stage is skipped when the app context sets SkipOleDb, even if the zip
            ' stage found nothing.
            If sheetNames Is Nothing AndAlso Not AppContext.AppContext.SkipOleDb Then
                Try
                    Dim tableList As List(Of String) = New List(Of String)
                    Dim tableName As String = ""
                    Dim fileType As String = AppContext.AppContext.GetExcelFileType(Path.GetExtension(xlsx路径), False)
                    Dim connString As String = String.Empty
                    ' If neither branch matches, connString stays empty, Open throws, and the
                    ' Catch leaves sheetNames Nothing so the Excel stage runs.
                    If fileType = ResourceProvider.MessageTable.GetText(24560) Then
                        connString = CStr(GetString(54948)) & xlsx路径 & CStr(GetString(55044))
                    ElseIf fileType.Length = 4 AndAlso fileType.StartsWith(CStr(GetString(24560))) Then
                        connString = CStr(GetString(55128)) & xlsx路径 & ResourceProvider.MessageTable.GetText(55224)
                    End If
                    Using conn As OleDbConnection = New OleDbConnection(connString)
                    conn.Open()
                    ' A schema with no rows gives lastRow = -1, so the loop body never runs and
                    ' tableList stays empty.
                    Dim lastRow As Integer = conn.GetSchema(ResourceProvider.MessageTable.GetText(55310)).Rows.Count - 1
                    For i As Integer = 0 To lastRow
                        tableName = conn.GetSchema(CStr(GetString(55310))).Rows(i)(CStr(GetString(55326))).ToString
                        ' A name wrapped in the same text on both ends loses its first and last
                        ' characters, so a 6-character name keeps characters 2 to 5. Names of 2
                        ' characters or fewer are kept whole.
                        If tableName.StartsWith(CStr(GetString(21076))) AndAlso tableName.EndsWith(CStr(GetString(21076))) Then
                            If Len(tableName) > 2 Then
                                tableName = Mid(tableName, 2, tableName.Length - 2)
                            End If
                        End If
                        ' Only names ending in the marker text count. The last character is cut
                        ' off, and the Contains check keeps a single entry when two schema rows
                        ' reduce to the same name.
                        If tableName.EndsWith(CStr(GetString(50872))) Then
                            tableName = Left(tableName, tableName.Length - 1)
                            If Not tableList.Contains(tableName) Then
                                tableList.Add(tableName)
                            End If
                        End If
                    Next
                    conn.Close()
                    End Using
                    sheetNames = CType(ListToArray(tableList), String())
                    tableList = Nothing
                Catch ex As Exception

                End Try
            End If

            If sheetNames Is Nothing Then
                Dim book As Excel.Workbook = Nothing
                ' A path already in the open-workbook list is reused and left open. Otherwise the
                ' active sheet is remembered and the file is opened without updating links.
                Dim namelist = WorkbookName(True)
                If namelist.Contains(xlsx路径) Then
                    book = AppContext.AppContext.ExcelApp.Workbooks(Path.GetFileName(xlsx路径))
                Else
                    Dim activeSheet As Excel.Worksheet = CType(AppContext.AppContext.ExcelApp.ActiveSheet, Excel.Worksheet)
                    RememberActiveSheet(activeSheet, True)
                    book = AppContext.AppContext.ExcelApp.Workbooks.Open(xlsx路径, False)
                End If
                Dim name = (From item As Excel.Worksheet In book.Worksheets
                            Select sheetName = item.Name).ToArray
                sheetNames = name
                If Not namelist.Contains(xlsx路径) Then
                    ' Only a workbook this method opened is closed, and it is not saved.
                    book.Close(False)
                End If
            End If
        Catch ex As Exception
            ' On any failure RefreshWorkbook runs, and whatever sheetNames held, possibly Nothing,
            ' is returned.
            RefreshWorkbook()
        End Try
        Return sheetNames
    End Function

    ''' <summary>
    ''' 列出指定文件夹的所有文件，返回列表
    ''' </summary>
    ''' <param name="folder">指定文件夹，留空则弹出选择框</param>
    ''' <param name="includeSubFolders">为True时，搜索所有子目录，为False时，只搜索指定文件夹的顶级目录</param>
    ''' <param name="Mask">留空时只返回Excel文件</param>
    ''' <returns>返回取到的文件列表</returns>
    Public Function FindFiles(ByVal folder As String, ByVal includeSubFolders As Boolean, Optional ByVal Mask As String = "",
                              Optional ByVal 弹出提示 As String = "请选择文件夹：") As List(Of String)
        Dim mList As List(Of String) = Nothing
        Try
            Dim schOption As FileIO.SearchOption
            Dim FBD As FolderBrowserDialog

            ' An empty folder argument opens a picker preset to the saved folder. Cancel returns
            ' Nothing, and OK stores the chosen folder for next time.
            If folder = "" Then
                FBD = New FolderBrowserDialog
                folder = AppContext.AddinGlobals.ReadSetting("上次的")
                If FBD.SelectedPath = folder Then

                Else
                    FBD.SelectedPath = folder
                End If
                FBD.Description = "请选择文件夹："
                FBD.ShowNewFolderButton = False
                If FBD.ShowDialog = DialogResult.OK Then
                    folder = FBD.SelectedPath
                    AppContext.AppContext.SaveSetting("上次的", folder)
                Else
                    Return Nothing
                End If


            End If
            If includeSubFolders = False Then
                schOption = FileIO.SearchOption.SearchTopLevelOnly
            Else
                schOption = FileIO.SearchOption.SearchAllSubDirectories
            End If
            ' Every file, or those matching the mask, is collected first. Without a mask the Excel
            ' files are picked out afterwards.
            mList = CType(FindFiles(folder, schOption, New String() {If(Mask = "", "*", Mask)}), IEnumerable(Of String)).ToList
            ' An empty search result gives Nothing, not an empty list.
            If mList.Count = 0 Then Return Nothing
            If Mask = "" Then
                Dim xList As List(Of String) = New List(Of String)
                For Each i In mList
                    ' Endings are tested on the lowercased name, so "Book.XLSX" is kept.
                    If i.ToLower.EndsWith(".xlsx") Then xList.Add(i)
                    If i.ToLower.EndsWith(ResourceProvider.MessageTable.GetText(27414)) Then xList.Add(i)
                    If i.ToLower.EndsWith(".xlsback") Then xList.Add(i)
                    If i.ToLower.EndsWith(".xlxs") Then xList.Add(i)
                    If i.ToLower.EndsWith(".xls") Then xList.Add(i)
                Next
                mList.Clear()
                mList = xList
            End If
        Catch ex As Exception
            ' After an error is reported, mList is returned as it stood, which may still be
            ' Nothing.
            AppContext.AppContext.ReportError()
        End Try
        Return mList
    End Function

End Module

End Namespace
