' Returns the worksheet names of a workbook file by trying three ways in turn, each used only
' while the result is still Nothing: reading the file as a zip archive, reading an OLE DB
' connection's table schema, and finally opening the file in the running Excel application. Errors
' from the first two ways are swallowed so the next one runs. An error in the last way calls
' Cleanup and returns whatever was gathered, which may be Nothing.
Namespace ExcelTools
    Partial Module ExcelHelpers
        Public LoadedValue = "=^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^="
#Region "其他函数"
#Region "获取文件所有工作表名称"
        Function GetSheetNames(ByVal FilePathName As String) As String()
            Dim myArr As String() = Nothing
            Try
                ' Removes every double quote, so a path pasted with surrounding quotes still
                ' resolves.
                FilePathName = FilePathName.Replace("""", "")
                Dim MyBook As Microsoft.Office.Interop.Excel.Workbook
                Dim sht1 As Microsoft.Office.Interop.Excel.Worksheet
                Dim SheetNameArr As List(Of String)
                ' Exit Function returns myArr, which is still Nothing at this point.
                If FilePathName = "" Then
                    Exit Function
                End If

                Try
                    ' The zip route runs only when the lowercased path ends with one of two
                    ' resource-supplied suffixes. Sheet names are the keys of the dictionary that
                    ' xmlClass builds from the archive.
                    If LCase(FilePathName).EndsWith(CStr(GetStringResource(26524))) OrElse LCase(FilePathName).EndsWith(StringResources.LiteralTable.GetString(26538)) Then
                        Using zf As New Ionic.Zip.ZipFile(FilePathName, System.Text.Encoding.UTF8)
                        With New EXCEL必备工具箱.xmlClass(zf)
                            myArr = .GetSheetNameDic(True).Keys.ToArray
                            zf.Dispose() : .Dispose()
                        End With
                        End Using
                    End If
                Catch ex As Exception
                End Try

                ' The host's SkipOleDb flag can turn off the OLE DB route, which leaves only the
                ' Excel route.
                If myArr Is Nothing AndAlso Not ExcelHost.ExcelHost.SkipOleDb Then
                    Try
                        Dim tableNames As New List(Of String)
                        Dim tableName As String = ""
                        Dim extension As String = AddinGlobals.GetExtension(LCase(FilePathName), False)
                        Dim connString As String = String.Empty
                        ' The connection string is chosen by extension: an exact match, or a
                        ' four-character extension that starts with it. Any other extension leaves
                        ' connString empty, so Open throws and the Catch skips this route.
                        If extension = StringResources.LiteralTable.GetString(26552) Then
                            connString = StringResources.LiteralTable.GetString(26562) & FilePathName & StringResources.LiteralTable.GetString(26658)
                        ElseIf Len(extension) = 4 AndAlso extension.StartsWith(StringResources.LiteralTable.GetString(26552)) Then
                            connString = StringResources.LiteralTable.GetString(26742) & FilePathName & StringResources.LiteralTable.GetString(26838)
                        End If
                        Using conn As New OleDb.OleDbConnection(connString)
                        conn.Open()
                        For i As Integer = 0 To conn.GetSchema(StringResources.LiteralTable.GetString(26924)).Rows.Count - 1
                            tableName = Trim(conn.GetSchema(CStr(GetStringResource(26924))).Rows(i)(StringResources.LiteralTable.GetString(26940)))
                            ' A name wrapped in the same resource character at both ends, and
                            ' longer than two characters, has both ends stripped.
                            If tableName.StartsWith(CStr(GetStringResource(14682))) AndAlso tableName.EndsWith(CStr(GetStringResource(14682))) AndAlso tableName.Length > 2 Then
                                tableName = Mid(tableName, 2, Len(tableName) - 2)
                            End If
                            ' After the trailing resource character is removed, two schema rows
                            ' can reduce to the same name. The Contains check keeps only the
                            ' first.
                            If tableName.EndsWith(StringResources.LiteralTable.GetString(22152)) Then
                                tableName = Left(tableName, Len(tableName) - 1)
                            End If
                            If Not tableNames.Contains(tableName) Then
                                tableNames.Add(tableName)
                            End If
                        Next
                        conn.Close()
                        End Using
                        ' An empty list still produces an empty array rather than Nothing, so the
                        ' Excel route is skipped.
                        myArr = tableNames.ToArray()
                        tableNames = Nothing
                    Catch ex As Exception
                    End Try
                End If

                If myArr Is Nothing Then
                    MyBook = Nothing
                    Dim Arr As List(Of String) = GetWorkbookNames(True)
                    If Arr.Contains(FilePathName) Then
                        MyBook = ExcelHost.ExcelHost.ExcelApp.Workbooks(ExcelHost.ExcelHost.GetFileName(FilePathName, True))
                    Else
                        Dim activeSht As Microsoft.Office.Interop.Excel.Worksheet = ExcelHost.ExcelHost.ExcelApp.ActiveSheet
                        IsSheetProtected(activeSht, True)
                        ' Opens the file with False as the second argument, and it is closed
                        ' unsaved below once the names are read.
                        MyBook = ExcelHost.ExcelHost.ExcelApp.Workbooks.Open(FilePathName, False)
                    End If
                    SheetNameArr = New List(Of String)
                    For Each sht1 In MyBook.Worksheets
                        SheetNameArr.Add(sht1.Name)
                    Next
                    myArr = SheetNameArr.ToArray()
                    If Not Arr.Contains(FilePathName) Then
                        MyBook.Close(False)
                    End If
                End If
            Catch ex As Exception
                ' Cleanup runs on any failure in the routes that are not guarded by their own Try.
                Cleanup()
            End Try
            Return myArr
        End Function
#End Region
#End Region
    End Module
End Namespace
