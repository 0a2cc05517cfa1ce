' Reads worksheet names from a workbook file and lists spreadsheet files in a folder for the
' add-in. GetSheetNames tries three sources in turn, each used only when the previous one produced
' no names: the zip package read through xmlClass, an OLE DB schema query, and finally opening the
' workbook in the running Excel instance. GetExcelFiles either uses the folder it is given or asks
' the user for one, remembering the choice through AddinGlobals settings.
Imports Microsoft.Office.Interop
Imports System.IO
Imports System.Data.OleDb
Imports Ionic.Zip
Imports ExcelExport

Namespace Validation
Partial Module ExcelHelper
    Public LoadedValue As Object = ""

    ''' <summary>
    ''' Returns Nothing for a path that is empty after ZH_Han_TXT; unexpected failures go to
    ''' AddinGlobals.ReportError and return whatever names were already collected.
    ''' </summary>
    Public Function GetSheetNames(ByVal 参数_文件路径 As String) As String()
        Dim IP_表单名() As String = Nothing
        Try
            参数_文件路径 = ZH_Han_TXT(参数_文件路径)
            If 参数_文件路径 = "" Then Return Nothing

            Try
                ' Errors in this package read are swallowed so the later fallbacks still run.
                If 获取文件扩展名(参数_文件路径).EndsWith("xlsx") OrElse 获取文件扩展名(参数_文件路径).EndsWith("xls") Then
                    ' Entry names in the package are decoded with the system default code page.
                    Using IP_压缩包 As New ZipFile(参数_文件路径, System.Text.Encoding.Default)
                    Dim xz As New EXCEL必备工具箱.xmlClass(IP_压缩包)
                    IP_表单名 = xz.GetSheetNameDic(True).Keys.ToArray()
                    IP_压缩包.Dispose()
                    xz.Dispose()
                    End Using
                End If
            Catch ex1 As Exception
            End Try

            If IP_表单名 Is Nothing Then
                ' The OLE DB route is skipped under a WPS host, so there the Excel object model is
                ' the only fallback.
                If Not AddinGlobals.IsWpsHost Then
                    Try
                        Dim IP_表单名列表 As New List(Of String)
                        Dim IP_单表名 As String = ""
                        Dim IP_扩展名 As String = AddinGlobals.GetExtension(获取文件扩展名(参数_文件路径), False)
                        Dim IP_连接字符串 As String = String.Empty
                        If IP_扩展名 = "" Then
                            IP_连接字符串 = "" & 参数_文件路径 & ""
                        ElseIf Len(IP_扩展名) = 4 AndAlso IP_扩展名.StartsWith("") Then
                            IP_连接字符串 = "" & 参数_文件路径 & ""
                        End If
                        Using IP_连接 As New OleDbConnection(IP_连接字符串)
                        IP_连接.Open()
                        ' The row count is read once; GetSchema is queried again on every pass,
                        ' and the list stays in schema order.
                        Dim IP_表数 As Integer = IP_连接.GetSchema("").Rows.Count - 1
                        For IP_序号 As Integer = 0 To IP_表数
                            IP_单表名 = CStr(IP_连接.GetSchema("").Rows(IP_序号)(""))
                            ' Strips the first and last character; for example, a 9-character name
                            ' becomes 7 characters. The length check stops a 2-character name from
                            ' becoming empty.
                            If IP_单表名.StartsWith("") AndAlso IP_单表名.EndsWith("") AndAlso Len(IP_单表名) > 2 Then
                                IP_单表名 = Mid(IP_单表名, 2, Len(IP_单表名) - 2)
                            End If
                            ' Only entries passing this suffix test are kept, minus their last
                            ' character. Contains stops two schema rows that reduce to the same
                            ' name from being listed twice.
                            If IP_单表名.EndsWith("") Then
                                IP_单表名 = Left(IP_单表名, Len(IP_单表名) - 1)
                                If Not IP_表单名列表.Contains(IP_单表名) Then
                                    IP_表单名列表.Add(IP_单表名)
                                End If
                            End If
                        Next
                        IP_连接.Close()
                        End Using
                        IP_表单名 = IP_表单名列表.ToArray()
                        IP_表单名列表 = Nothing
                    Catch ex2 As Exception
                    End Try
                End If

                If IP_表单名 Is Nothing Then
                    Dim IP_工作簿1 As Excel.Workbook = Nothing
                    Dim IP_当前工作簿 As List(Of String) = GetOpenWorkbookNames(True)
                    ' A workbook that is not already open is opened without updating links and
                    ' closed unsaved afterwards. An open one is looked up by file name and left
                    ' open.
                    If Not IP_当前工作簿.Contains(参数_文件路径) Then
                        Dim IP_活动表单 As Excel.Worksheet = AddinGlobals.ExcelApp.ActiveSheet
                        工作表激活(IP_活动表单, True)
                        IP_工作簿1 = AddinGlobals.ExcelApp.Workbooks.Open(参数_文件路径, False)
                    Else
                        IP_工作簿1 = AddinGlobals.ExcelApp.Workbooks(Path.GetFileName(参数_文件路径))
                    End If
                    Dim IP_标题行列表 As New List(Of String)
                    For Each sheet As Excel.Worksheet In IP_工作簿1.Worksheets
                        IP_标题行列表.Add(sheet.Name)
                    Next
                    IP_表单名 = IP_标题行列表.ToArray
                    If Not IP_当前工作簿.Contains(参数_文件路径) Then
                        IP_工作簿1.Close(SaveChanges:=False)
                    End If
                End If
            End If
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
        Return IP_表单名
    End Function

    ''' <summary>
    ''' Returns Nothing when the dialog is cancelled or no file matches. 参数_是否选中 switches the search
    ''' from the top folder to all subfolders.
    ''' </summary>
    Public Function GetExcelFiles(ByVal 参数_目录 As String, ByVal 参数_是否选中 As Boolean, Optional 参数_文件扩展名 As String = "", Optional 窗口标题 As String = "请选择文件夹：") As List(Of String)
        Dim 目标清单 As List(Of String) = Nothing

        Try
            If 参数_目录 = "" Then
                Dim 文件夹浏览别删我这 As New FolderBrowserDialog

                参数_目录 = AddinGlobals.ReadSetting("=INDEX(" & "GET.WORKSPACE(17186),1)")
                If My.Computer.FileSystem.DirectoryExists(参数_目录) Then
                    文件夹浏览别删我这.SelectedPath = 参数_目录
                End If

                文件夹浏览别删我这.Description = ""
                文件夹浏览别删我这.ShowNewFolderButton = False

                If 文件夹浏览别删我这.ShowDialog = DialogResult.OK Then
                    参数_目录 = 文件夹浏览别删我这.SelectedPath
                    AddinGlobals.SaveSetting("=INDEX(" & "GET.WORKSPACE(17186),1)", 参数_目录)
                Else
                    目标清单 = Nothing : Exit Function
                End If
            End If

            目标清单 = GetFilesMatching(参数_目录, IIf(Not 参数_是否选中, FileIO.SearchOption.SearchTopLevelOnly, FileIO.SearchOption.SearchAllSubDirectories), {If(参数_文件扩展名 = "", "*", 参数_文件扩展名)}).ToList

            If 目标清单.Count = 0 Then
                目标清单 = Nothing : Exit Function
            End If
            ' With no extension given, every file is found and then filtered to the xlsx, xlsm,
            ' xls, docx and csv suffixes. These suffixes cannot overlap, so each file is added at
            ' most once.
            If 参数_文件扩展名 = "" Then
                Dim 目标清单2 As New List(Of String)
                For Each 单文件 In 目标清单
                    If 文件名取扩展名_中(单文件).EndsWith("xlsx") Then
                        目标清单2.Add(单文件)
                    End If
                    If 文件名取扩展名_中(单文件).EndsWith("xlsm") Then
                        目标清单2.Add(单文件)
                    End If
                    If 文件名取扩展名_中(单文件).EndsWith("xls") Then
                        目标清单2.Add(单文件)
                    End If
                    If 文件名取扩展名_中(单文件).EndsWith("docx") Then
                        目标清单2.Add(单文件)
                    End If
                    If 文件名取扩展名_中(单文件).EndsWith("csv") Then
                        目标清单2.Add(单文件)
                    End If
                Next
                目标清单.Clear() : 目标清单 = 目标清单2
            End If
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try

        Return 目标清单
    End Function
End Module
End Namespace
