' Shared state and helpers for the Excel add-in: module fields hold the Excel application, its
' major version, run flags and the custom task pane, and many Friend wrappers cast Object
' arguments to concrete interop or tool types. Settings go through BuildAddInPath, which reads,
' and ShowMessage, which writes, one registry-backed section keyed by the computer name. The pane
' event handlers, ValidateWorkbook and the output-path routines record or read state through that
' pair. Native helpers in rca.dll, user32 and gdi32 are called directly, and the 64-bit rca entry
' points are used whenever IntPtr.Size is 8. ExportDataToWorkbook compares the selected cells with
' the same cells in files listed by custom document properties, opened through OLE DB, and writes
' the result to a new workbook or to a text report. All literal text comes from GetResourceString
' by integer id.
Imports System.IO
Imports System.Data.OleDb
Imports System.Management
Imports Microsoft.VisualBasic.CompilerServices
Imports Excel = Microsoft.Office.Interop.Excel

Namespace ExcelToolkit
    Module ExcelAddInModule

        ''' <summary>
        ''' Module fields initialize in declaration order on first use of the module, so ExcelApp
        ''' must be taken from the running add-in before ExcelVersion reads it.
        ''' </summary>
        Public ExcelApp As Excel.Application = ExcelAddInHost.AddInHost.ThisAddIn.Application
        ''' <summary>
        ''' Val reads the leading number of the version string and CInt converts it, so a version
        ''' such as "16.0" gives 16. ExportDataToWorkbook branches on this number and
        ''' SaveVersionSetting embeds it in a section name.
        ''' </summary>
        Public ExcelVersion As Integer = CInt(Val(ExcelApp.Version))
        Public ErrorCode As Integer = 101
        Public IsInitialized As Boolean = False
        Public IsRunning As Boolean = False
        Public OutputPath As String = ""
        Public IsEnabled As Boolean = False
        Public IsCancelled As Boolean = False
        Public IsLoaded As Boolean = False
        Public TaskPaneMap As Dictionary(Of Integer, Microsoft.Office.Tools.CustomTaskPane) = New Dictionary(Of Integer, Microsoft.Office.Tools.CustomTaskPane)
        Public IsTaskPaneShown As Boolean = False
        Public StatusText As String = CStr(GetResourceString(584464))
        Public AutoSaveFlag As Object = False

        Public ToolSettings As EXCEL必备工具箱.XZDYG
        Public ConfigStore As EXCEL必备工具箱.ZBTS
        Public CurrentTool As ToolInfo
        Public NameValuePairs() As NameValue
        Public TaskPane As EXCEL必备工具箱.MyTaskPane
        Public AddInPath As String
        Public ConfigPath As String
        Public LastResult As Object
        Public SupportedExtensions() As String
        Public RecentFiles() As String

        Public WithEvents MenuCTCX As Microsoft.Office.Core.CommandBarButton
        ''' <summary>
        ''' WithEvents makes the Handles clauses of the two pane handlers below attach automatically
        ''' whenever CustomPane is assigned.
        ''' </summary>
        Public WithEvents CustomPane As Microsoft.Office.Tools.CustomTaskPane

        Private Declare Function SetForegroundWindow Lib "user32" Alias "SetForegroundWindow" (ByVal p0 As Integer) As Integer
        Private Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal p0 As String, ByVal p1 As String) As Integer
        Private Declare Function FindWindowEx Lib "user32" Alias "FindWindowExA" (ByVal p0 As Integer, ByVal p1 As Integer, ByVal p2 As String, ByVal p3 As String) As Integer

        ''' <summary>
        ''' rca.dll and rcaX64.dll export the same three entry points under different aliases.
        ''' Callers pick the X64 set when IntPtr.Size is 8, which means a 64-bit process.
        ''' </summary>
        Private Declare Function RcaU00 Lib "rca.dll" Alias "U00" (ByVal p0 As String) As Boolean
        Private Declare Function RcaU01 Lib "rca.dll" Alias "U01" (ByVal p0 As String, ByVal p1 As String, ByVal p2 As String) As Boolean
        Private Declare Function RcaU03 Lib "rca.dll" Alias "U03" (ByVal p0 As String, ByVal p1 As String) As Boolean

        Private Declare Function RcaU00X64 Lib "rcaX64.dll" Alias "U00X64" (ByVal p0 As String) As Boolean
        Private Declare Function RcaU01X64 Lib "rcaX64.dll" Alias "U01X64" (ByVal p0 As String, ByVal p1 As String, ByVal p2 As String) As Boolean
        Private Declare Function RcaU03X64 Lib "rcaX64.dll" Alias "U03X64" (ByVal p0 As String, ByVal p1 As String) As Boolean

        Public Declare Function GetKeyState Lib "user32" Alias "GetKeyState" (ByVal p0 As Integer) As Short

        Private Declare Function GetWindow Lib "user32" Alias "GetWindow" (ByVal p0 As Integer, ByVal p1 As Integer) As Integer
        Private Declare Function GetClassName Lib "user32" Alias "GetClassNameA" (ByVal p0 As Integer, ByVal p1 As String, ByVal p2 As Integer) As Integer
        Private Declare Function GetDC Lib "user32" Alias "GetDC" (ByVal p0 As Integer) As Integer
        Private Declare Function GetDeviceCaps Lib "gdi32" Alias "GetDeviceCaps" (ByVal p0 As Integer, ByVal p1 As Integer) As Integer
        Private Declare Function ReleaseDC Lib "user32.dll" Alias "ReleaseDC" (ByVal p0 As Integer, ByVal p1 As Integer) As Integer
        Private Declare Function SetProcessDPIAware Lib "user32.dll" Alias "SetProcessDPIAware" () As Boolean

        ''' <summary>
        ''' One name/text pair; NameValuePairs holds an array of them.
        ''' </summary>
        Public Structure NameValue
            Dim NameText As String
            Dim ValueText As String
        End Structure

        Public Structure ToolInfo
            ''' <summary>
            ''' A single Dim with As String at the end types all three fields as String.
            ''' </summary>
            Dim ToolName, ToolCaption, ToolTag As String
        End Structure

        ''' <summary>
        ''' Returns True only when three conditions hold: a file located through stored settings
        ''' exists, its temporary copy has one of the expected byte lengths, and CompareTextValues
        ''' on that copy yields the expected text. Every other path returns False. isJC picks which
        ''' message is shown when the file is missing.
        ''' </summary>
        Public Function ValidateWorkbook(Optional ByVal isJC As Boolean = True) As Boolean
            Dim IsOk As Boolean = False
            Dim PathList As List(Of String)
            Dim FS78 As String
            Dim fi18 As FileInfo
            Dim radarString As String
            Dim strSave As String
            Dim FS As String
            Dim a2 As Boolean
            Try
                a2 = False
                ' An 8-byte pointer means a 64-bit process. This flag adds an extra part to the
                ' file name and selects the 64-bit size list and expected value.
                If IntPtr.Size = 8 Then a2 = True
                FS = CStr(ToDisplayText(GetResourceString(584588)) & IIf(a2, uR9pwyoEpAN(CStr(GetResourceString(584616))), "") & GetResourceString(584644))
                ' ToAddInPath reads a stored setting, so the folder comes from the registry-backed
                ' settings. The separator text and the built file name are appended to it.
                strSave = CStr(ToAddInPath(ToDisplayText(GetResourceString(584656)))) & CStr(GetResourceString(816)) & FS
                If File.Exists(strSave) Then
                    radarString = Environ(CStr(GetResourceString(1670))) & CStr(GetResourceString(585616))
                    ' File.Copy without the overwrite argument throws when the target exists, so
                    ' any earlier copy is deleted first.
                    If File.Exists(radarString) Then File.Delete(radarString)
                    File.Copy(strSave, radarString)
                    PathList = New List(Of String)
                    FS78 = ""
                    If a2 Then
                        PathList.Add(CStr(GetResourceString(585910)))
                        PathList.Add(CStr(GetResourceString(585926)))
                        FS78 = CStr(GetResourceString(585942))
                    Else
                        PathList.Add(CStr(GetResourceString(585628)))
                        FS78 = CStr(GetResourceString(585644))
                    End If
                    fi18 = New FileInfo(radarString)
                    ' The length is compared as text against the list, so it must match one entry
                    ' exactly. The 64-bit list has two accepted lengths and the 32-bit list has
                    ' one.
                    If PathList.Contains(CStr(fi18.Length)) Then
                        ' Right(FS78, Len(FS78) - 3) drops the first three characters of the
                        ' expected value; for a 12-character FS78 the last 9 characters are
                        ' compared.
                        If CStr(CompareTextValues(radarString, uR9pwyoEpAN(CStr(GetResourceString(586216))), True)) = Right(FS78, Len(FS78) - 3) Then
                            IsOk = True
                        Else
                            IsOk = False
                        End If
                    Else
                        ' An unexpected length is rejected and also written to the settings store
                        ' under a fixed key, where BuildAddInPath can read it back later.
                        ShowMessage(CStr(GetResourceString(586208)), CStr(fi18.Length))
                        IsOk = False
                    End If
                    If Not IsOk Then
                        MsgBox(uR9pwyoEpAN(CStr(GetResourceString(586268))), MsgBoxStyle.OkOnly)
                    End If
                ElseIf isJC Then
                    MsgBox(CStr(ToDisplayText(GetResourceString(584692))) & strSave & uR9pwyoEpAN(CStr(GetResourceString(584744))) & CStr(GetResourceString(47042)) & CStr(ToDisplayText(GetResourceString(584796))) & CStr(GetResourceString(47042)) & uR9pwyoEpAN(CStr(GetResourceString(584984))), MsgBoxStyle.Information, GetResourceString(1030))
                Else
                    MsgBox(ToDisplayText(GetResourceString(585452)), MsgBoxStyle.Information, GetResourceString(1030))
                End If
            Catch ex As Exception
                ' Any exception, such as a failed delete or copy, lands here, and IsOk is returned
                ' as it stood.
                QTTpw3cJRgh()
            End Try
            Return IsOk
        End Function

        ''' <summary>
        ''' m stays False when the native call throws, because the Catch only calls
        ''' CleanUpResources.
        ''' </summary>
        Public Function CheckRcaComponent(ByVal a As String) As Boolean
            Dim m As Boolean
            Try
                Dim e As Boolean = False
                If IntPtr.Size = 8 Then e = True
                If e Then
                    m = RcaU00X64(a)
                Else
                    m = RcaU00(a)
                End If
            Catch ex As Exception
                CleanUpResources()
            End Try
            Return m
        End Function

        Public Function RunRcaCommand(ByVal a As String, ByVal b As String) As String
            ' The 1024-character NUL-filled string serves as the output buffer for the third
            ' argument of U01; the native side writes its result into it.
            Dim m As String = StrDup(1024, Chr(0))
            Dim g As Boolean
            Try
                Dim n As Boolean = False
                If IntPtr.Size = 8 Then n = True
                If Not n Then
                    g = RcaU01(a, b, m)
                Else
                    g = RcaU01X64(a, b, m)
                End If
                ' Only the buffer of a successful call is kept, and every occurrence of the
                ' resource 428140 text is removed from it. A failure or an exception returns an
                ' empty string instead.
                If g Then
                    m = Replace(m, CStr(GetResourceString(428140)), "")
                End If
            Catch ex As Exception
                CleanUpResources()
            End Try
            If g Then Return m
            Return ""
        End Function

        ''' <summary>
        ''' While IsTaskPaneShown is True the handler does nothing. Otherwise it copies the pane's
        ''' visibility into DH's Checked state and records it in settings: empty text when hidden,
        ''' the resource 19928 text when shown.
        ''' </summary>
        Private Sub CustomPane_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CustomPane.VisibleChanged
            If IsTaskPaneShown Then Exit Sub
            ExcelAddInHost.AddInHost.GetApplicationWrapper().ig65Br6vgq2.DH.Checked = CustomPane.Visible
            If Not ExcelAddInHost.AddInHost.GetApplicationWrapper().ig65Br6vgq2.DH.Checked Then
                ShowMessageText(GetResourceString(474588), "")
            Else
                ShowMessage(CStr(GetResourceString(474588)), CStr(GetResourceString(19928)))
            End If
        End Sub

        Private Sub CustomPane_DockPositionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CustomPane.DockPositionChanged
            ' The dock position is stored as its integer enum value, followed by the size across
            ' the docking edge under one shared key. That size is the height for top or bottom
            ' docking and the width otherwise. A size of 10 or less is not stored, so the
            ' previously saved value stays in place.
            ShowMessage(CStr(GetResourceString(476336)), CStr(CInt(CustomPane.DockPosition)))
            If CustomPane.DockPosition = Microsoft.Office.Core.MsoCTPDockPosition.msoCTPDockPositionBottom Or CustomPane.DockPosition = Microsoft.Office.Core.MsoCTPDockPosition.msoCTPDockPositionTop Then
                If CustomPane.Height > 10 Then
                    ShowMessage(CStr(GetResourceString(392460)), CStr(CustomPane.Height))
                End If
            Else
                If CustomPane.Width > 10 Then
                    ShowMessageText(GetResourceString(392460), CStr(CustomPane.Width))
                End If
            End If
        End Sub

        ''' <summary>
        ''' GetClassName writes at most 256 characters into the space-filled buffer and returns how
        ''' many it copied. Left trims to that count, giving an empty string when the call returns
        ''' 0.
        ''' </summary>
        Private Function GetClassText(ByVal a As Integer) As String
            Dim e As String
            e = Space(256)
            Dim g As Long = GetClassName(a, e, 256)
            Return Left(e, CInt(g))
        End Function

        ''' <summary>
        ''' This only reads a setting: the application name is the computer name, the section comes
        ''' from resource 586574, and a missing key yields "". ShowMessage writes to the same
        ''' section, so the two act as a key/value store.
        ''' </summary>
        Public Function BuildAddInPath(ByVal a As String) As String
            Dim b As String
            b = GetSetting(My.Computer.Name, CStr(GetResourceString(586574)), a, "")
            Return b
        End Function

        ''' <summary>
        ''' This writes rather than displays: it saves str2 under key Str1 in the same settings
        ''' section BuildAddInPath reads.
        ''' </summary>
        Public Sub ShowMessage(ByVal Str1 As String, ByVal str2 As String)
            SaveSetting(My.Computer.Name, CStr(GetResourceString(586574)), Str1, str2)
        End Sub

        ''' <summary>
        ''' Replaces whatever follows the last marker (resource 1664) in FileName with the new
        ''' extension. One leading marker on the new extension is dropped first so it is not
        ''' doubled.
        ''' </summary>
        Public Function ChangeKZM(ByVal FileName As String, ByVal 转换后扩展名 As String) As String
            Try
                Dim OutKZM As String
                Dim i15 As Integer
                Dim FileNode As String = ""
                OutKZM = 转换后扩展名
                If Left(OutKZM, 1) = CStr(GetResourceString(1664)) Then
                    OutKZM = Right(OutKZM, Len(OutKZM) - 1)
                End If

                ' The scan runs from the end, so the last marker anywhere in the string, directory
                ' part included, decides the cut. For a 10-character name whose last marker is at
                ' position 7, the base becomes the first 6 characters.
                For i15 = Len(FileName) To 1 Step -1
                    If Mid(FileName, i15, 1) = CStr(GetResourceString(1664)) Then
                        FileNode = Left(FileName, i15 - 1)
                        Exit For
                    End If
                Next i15

                ' With no marker the whole name is kept and the extension is appended. A name
                ' whose only marker is its first character also ends here, because Left(..., 0)
                ' gives "".
                If FileNode = "" Then
                    FileNode = FileName
                End If

                ChangeKZM = FileNode & CStr(GetResourceString(1664)) & OutKZM
            Catch ex As Exception
                ' On an exception the caller gets "" after the message box closes.
                ChangeKZM = ""
                MsgBox(ex.Message)
            End Try
        End Function

        ''' <summary>
        ''' Returns the text up to and including the last separator (resource 816). If a is 20
        ''' characters with the last separator at 12, the first 12 characters come back. Empty
        ''' input, or input without a separator, gives "".
        ''' </summary>
        Public Function GetParentPath(ByVal a As String) As String
            Dim n As Integer
            GetParentPath = ""
            Try
                If Len(a) = 0 Or InStr(a, CStr(GetResourceString(816)), CompareMethod.Binary) = 0 Then Exit Function
                For n = Len(a) To 1 Step -1
                    If Mid(a, n, 1) = CStr(GetResourceString(816)) Then
                        GetParentPath = Left(a, n)
                        Exit Function
                    End If
                Next
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End Function

        ''' <summary>
        ''' Strips everything through the last separator, then keeps the part from the last marker
        ''' on. With isx True (the default) nAdd is 1 and the marker itself is kept: an 8-character
        ''' name with the marker at 5 gives Right(name, 4), while isx False gives Right(name, 3).
        ''' Without a marker the name after the separator is returned.
        ''' </summary>
        Public Function ExtractFileName(ByVal a As String, Optional ByVal isx As Boolean = True) As String
            Dim nPos As Integer
            Dim nAdd As Integer
            ExtractFileName = a
            nPos = InStrRev(ExtractFileName, CStr(GetResourceString(816)), -1, CompareMethod.Binary)
            If nPos > 0 Then
                ExtractFileName = Right(ExtractFileName, Len(ExtractFileName) - nPos)
            End If
            nPos = InStrRev(ExtractFileName, CStr(GetResourceString(1664)), -1, CompareMethod.Binary)
            nAdd = CInt(IIf(isx, 1, 0))
            If nPos > 0 Then
                ExtractFileName = Right(ExtractFileName, Len(ExtractFileName) - nPos + nAdd)
            End If
        End Function

        ''' <summary>
        ''' Returns the part after the last separator, that is the final path segment; input without
        ''' a separator is returned unchanged. ExportDataToWorkbook uses it to label each listed
        ''' file.
        ''' </summary>
        Public Function GetDirectoryPath(ByVal a As String) As String
            Dim nPos As Integer
            GetDirectoryPath = a
            nPos = InStrRev(a, CStr(GetResourceString(816)), -1, CompareMethod.Binary)
            If nPos > 0 Then
                GetDirectoryPath = Right(a, Len(a) - nPos)
            End If
        End Function

        ''' <summary>
        ''' Compares the selected cells of the active sheet with the same cells in other workbooks
        ''' listed by the workbook's custom document properties, reading each file through OLE DB.
        ''' Multi-cell selections go to a new workbook grid, and so does a single cell when the
        ''' output setting is set. Otherwise the single cell goes to a text report opened with
        ''' Shell.
        ''' </summary>
        Public Sub ExportDataToWorkbook()
            Dim CellAddress As String = ""
            Dim OutMode As String = ""
            Dim FormatMode As String = ""
            Dim app1 As Excel.Application
            Dim wb As Excel.Workbook
            Dim oldexcel As Excel.Worksheet
            Dim oAdd1 As OleDbConnection
            Dim SelRange As Excel.Range
            Dim FilePath As String
            Dim isHaveTable As Boolean
            Dim TxtFile As String
            Dim SumValue As Decimal
            Dim oneRow As Excel.Worksheet
            Dim ColIndex As Integer
            Dim RowIndex As Integer
            Dim TitleCol As String
            Dim TitleRow As Integer
            Dim AreaCount As Integer
            Dim OutSheet As Excel.Worksheet
            Dim ReportText As String
            Dim CellValue As Object
            Dim SheetName As String
            Dim CurrentSet As DataTable
            Dim SqlText As String
            Dim n As Integer
            Try
                n = 0
                OutMode = BuildAddInPath(CStr(GetResourceString(521552)))
                FormatMode = CStr(ToAddInPath(GetResourceString(521870)))
                app1 = ExcelApp
                ' With no open workbook the method leaves before ScreenUpdating and DisplayAlerts
                ' are touched.
                If GetWorkbookCount(app1.Workbooks) = 0 Then Exit Sub
                wb = app1.ActiveWorkbook
                oldexcel = CType(app1.ActiveSheet, Excel.Worksheet)
                oAdd1 = New OleDbConnection
                ' A zero from the property read by name on the custom document properties
                ' collection stops the export with a message.
                If CallByName(wb.CustomDocumentProperties, CStr(GetResourceString(47702)), CallType.Get) = 0 Then
                    MsgBox(CStr(GetResourceString(587632)), MsgBoxStyle.Information, GetResourceString(64730))
                    Exit Sub
                End If
                SheetName = oldexcel.Name
                ' A selection whose TypeName differs from the resource 2020 text leaves silently,
                ' and the cast to Range below depends on this check.
                If TypeName(app1.Selection) <> CStr(GetResourceString(2020)) Then Exit Sub
                SelRange = CType(app1.Selection, Excel.Range)
                CellValue = Nothing
                FilePath = ""
                isHaveTable = False
                SqlText = ""
                AreaCount = SelRange.Areas.Count
                ' Each area is checked separately: an area covering every row or every column of
                ' the sheet is refused. More than 1000 cells in total are refused as well, since
                ' every cell becomes one OLE DB query per listed file.
                For n = 1 To AreaCount
                    If GetRangeCount(SelRange.Areas(n).Rows) = GetRangeCount(oldexcel.Rows) Then
                        MsgBox(GetResourceString(587282), MsgBoxStyle.Information, CStr(GetResourceString(1030)))
                        Exit Sub
                    End If
                    If SelRange.Areas(n).Columns.Count = oldexcel.Columns.Count Then
                        MsgBox(CStr(GetResourceString(587322)), MsgBoxStyle.Information, CStr(GetResourceString(1030)))
                        Exit Sub
                    End If
                Next
                If SelRange.Cells.Count > 1000 Then
                    MsgBox(CStr(GetResourceString(587362)), MsgBoxStyle.Information, CStr(GetResourceString(1030)))
                    Exit Sub
                End If
                ' The text report is used only when the output setting is empty and exactly one
                ' cell is selected. Any other case forces OutMode to the resource 521974 value,
                ' and from here on OutMode <> "" means workbook output.
                If OutMode = "" And SelRange.Cells.Count = 1 Then
                    OutMode = ""
                Else
                    OutMode = CStr(GetResourceString(521974))
                End If
                ' Both are switched back on at the end, and also in the connection-failure branch
                ' before a message is shown.
                app1.ScreenUpdating = False
                app1.DisplayAlerts = False
                TxtFile = My.Computer.FileSystem.SpecialDirectories.Temp & CStr(GetResourceString(587454))
                ReportText = CStr(GetResourceString(587672))
                SumValue = 0D
                oneRow = Nothing
                ColIndex = 0
                RowIndex = 1
                TitleCol = ""
                TitleRow = 0
                ' Layout of the new sheet: row 1 holds each selected cell's address from column 3
                ' on. Row 2 holds an optional title taken from TitleCol in that cell's row, and
                ' row 3 an optional title from row TitleRow in that cell's column. Row 4 holds the
                ' current workbook's values, and listed files follow from row 5.
                If OutMode <> "" Then
                    oneRow = CType(app1.Workbooks.Add().Sheets(1), Excel.Worksheet)
                    oneRow.Range(GetResourceString(20490)).Value = CStr(GetResourceString(587718))
                    oneRow.Range(GetResourceString(40754)).Value = GetResourceString(549754)
                    ' Titles by column are enabled when the setting equals the resource 19928
                    ' text. The column defaults to the resource 2098 text when no column setting
                    ' is stored.
                    If CStr(ToAddInPath(GetResourceString(521894))) = CStr(GetResourceString(19928)) Then
                        oneRow.Range(CStr(GetResourceString(40810))).Value = GetResourceString(441164)
                        If CStr(ToAddInPath(GetResourceString(521938))) = "" Then
                            TitleCol = CStr(GetResourceString(2098))
                        Else
                            TitleCol = Trim(BuildAddInPath(CStr(GetResourceString(521938))))
                        End If
                    End If
                    If BuildAddInPath(CStr(GetResourceString(521916))) = CStr(GetResourceString(19928)) Then
                        oneRow.Range(CStr(GetResourceString(20404))).Value = CStr(GetResourceString(441152))
                        If CStr(ToAddInPath(GetResourceString(521956))) = "" Then
                            TitleRow = 1
                        Else
                            ' The stored row number goes through CLng and then CInt, so a
                            ' non-numeric value throws and ends the whole export in the outer
                            ' Catch.
                            TitleRow = CInt(CLng(CStr(ToAddInPath(GetResourceString(521956)))))
                        End If
                    End If
                    CallByName(oneRow.Cells(RowIndex + 3, 1), CStr(GetResourceString(50036)), CallType.Let, wb.Name)
                    CallByName(oneRow.Cells(RowIndex + 3, 2), CStr(GetResourceString(50036)), CallType.Let, SheetName)
                    ' The nth cell of the selection, in For Each order across areas, fills column
                    ' n + 2. With three cells the values sit in columns 3 to 5 and the closing
                    ' text in column 6.
                    For Each dr As Excel.Range In SelRange
                        ColIndex = ColIndex + 1
                        CellAddress = dr.Address(False, False, Excel.XlReferenceStyle.xlA1)
                        ' The value is passed through zqI6yaWqV. When sxMopOl80 reports the
                        ' result, it is replaced by the resource 481926 text, the same
                        ' substitution applied to values read from listed files.
                        CellValue = s6ITKDSgQFgOeWJRCR.pVUWPy0TjL21dL1k22.zqI6yaWqV(dr.Value, True)
                        If s6ITKDSgQFgOeWJRCR.pVUWPy0TjL21dL1k22.sxMopOl80(CellValue) Then
                            CellValue = CStr(GetResourceString(481926))
                        End If
                        CallByName(oneRow.Cells(1, ColIndex + 2), CStr(GetResourceString(1540)), CallType.Let, CellAddress)
                        If TitleCol <> "" Then
                            CallByName(oneRow.Cells(RowIndex + 1, ColIndex + 2), CStr(GetResourceString(1540)), CallType.Let, oldexcel.Range(TitleCol & CStr(dr.Row)).Value)
                        End If
                        If TitleRow <> 0 Then
                            CallByName(oneRow.Cells(RowIndex + 2, ColIndex + 2), CStr(GetResourceString(1540)), CallType.Let, CallByName(oldexcel.Cells(TitleRow, dr.Column), CStr(GetResourceString(1540)), CallType.Get))
                        End If
                        CallByName(oneRow.Cells(RowIndex + 3, ColIndex + 2), CStr(GetResourceString(1540)), CallType.Let, CellValue)
                    Next
                    ' SelRange.Cells.Count + 3 is the first column after the last value.
                    CallByName(oneRow.Cells(RowIndex + 3, SelRange.Cells.Count + 2 + 1), CStr(GetResourceString(1540)), CallType.Let, CStr(GetResourceString(46720)))
                End If

                ' Only properties whose resource 1456 field begins with the resource 115070 text
                ' are processed. Their resource 50036 field must also differ from this workbook's
                ' FullName. The resource 1540 field is then used as a file path.
                For Each DocProp As Object In CType(wb.CustomDocumentProperties, IEnumerable)
                    If Left(CStr(CallByName(DocProp, CStr(GetResourceString(1456)), CallType.Get)), 3) <> CStr(GetResourceString(115070)) Then Continue For
                    ' Not (x <> FullName) skips the property when the two are equal.
                    If Not (CallByName(DocProp, CStr(GetResourceString(50036)), CallType.Get) <> wb.FullName) Then Continue For
                    ' Dir returns "" for a missing file, which sends the property to the Else
                    ' branch. That branch records the file as absent instead of opening it.
                    If Dir(CStr(CallByName(DocProp, CStr(GetResourceString(1540)), CallType.Get)), FileAttribute.Normal) <> "" Then
                        FilePath = GetDirectoryPath(CStr(CallByName(DocProp, CStr(GetResourceString(1540)), CallType.Get)))
                        ' Versions below 12 and from 12 up get different connection strings;
                        ' exactly one of the two assignments runs.
                        If ExcelVersion < 12 Then
                            oAdd1.ConnectionString = CStr(GetResourceString(587730) & CallByName(DocProp, CStr(GetResourceString(1540)), CallType.Get) & GetResourceString(587884))
                        End If
                        If ExcelVersion >= 12 Then
                            oAdd1.ConnectionString = CStr(GetResourceString(270) & CallByName(DocProp, CStr(GetResourceString(1540)), CallType.Get) & GetResourceString(587966))
                        End If
                        Try
                            oAdd1.Open()
                        Catch ex As Exception
                            ExcelApp.DisplayAlerts = True
                            ExcelApp.ScreenUpdating = True
                            If Err.Number = 5 Then
                                If Err.Description.Contains(CStr(GetResourceString(588052))) Then
                                    Dim dw As String = CStr(IIf(IsRunning, CStr(GetResourceString(588104)), ""))
                                    If MsgBox(CStr(GetResourceString(588124)) & Err.Description & CStr(GetResourceString(47042)) & dw & CStr(GetResourceString(588138)), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                        Process.Start(CStr(GetResourceString(588508)))
                                    End If
                                    Exit Sub
                                End If
                            End If
                            QTTpw3cJRgh()
                            Exit Sub
                        End Try
                        isHaveTable = False
                        ' The fourth restriction of OleDbSchemaGuid.Tables is the table type, so
                        ' only entries of the resource 588726 type are listed. The sheet counts as
                        ' present when a name matches either of the two forms built around
                        ' SheetName.
                        CurrentSet = oAdd1.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, GetResourceString(588726)})
                        For Each dr As DataRow In CurrentSet.Rows
                            If CBool(dr.Item(CStr(GetResourceString(468))) = SheetName & CStr(GetResourceString(498)) Or dr.Item(CStr(GetResourceString(468))) = CStr(GetResourceString(492)) & SheetName & CStr(GetResourceString(588740))) Then
                                isHaveTable = True
                                Exit For
                            End If
                        Next dr
                        CurrentSet.Dispose()
                        CurrentSet = Nothing
                        ' RowIndex advances once per processed property, whether or not its sheet
                        ' is found. Each file therefore gets its own output row at RowIndex + 3,
                        ' starting from row 5.
                        RowIndex = RowIndex + 1
                        If OutMode <> "" Then
                            CallByName(oneRow.Cells(RowIndex + 3, 1), CStr(GetResourceString(50036)), CallType.Let, FilePath)
                        End If
                        If isHaveTable Then
                            ColIndex = 0
                            If OutMode <> "" Then
                                CallByName(oneRow.Cells(RowIndex + 3, 2), CStr(GetResourceString(50036)), CallType.Let, SheetName)
                            End If
                            For Each cell As Excel.Range In SelRange
                                ColIndex = ColIndex + 1
                                CellAddress = cell.Address(False, False, Excel.XlReferenceStyle.xlA1)
                                ' One query is built per selected cell, from the sheet name and
                                ' the cell address used twice. A selection of n cells therefore
                                ' costs n round trips for every listed file.
                                SqlText = CStr(GetResourceString(588748)) & SheetName & CStr(GetResourceString(498)) & CellAddress & CStr(GetResourceString(2084)) & CellAddress & CStr(GetResourceString(36144))
                                CellValue = rhxpwJFDWoK(oAdd1, SqlText)
                                If IsEmptyValue(CellValue) Then
                                    CellValue = CStr(GetResourceString(481926))
                                End If
                                ' Nothing, and values whose TypeName equals the resource 330914
                                ' text, are replaced too, so the cell write below never receives
                                ' them.
                                If CellValue Is Nothing OrElse TypeName(CellValue) = CStr(GetResourceString(330914)) Then
                                    CellValue = GetResourceString(588782)
                                End If
                                Dim IsText As Boolean
                                ' A numeric string is prefixed with the resource 492 text in two
                                ' cases. One is when it is longer than 11 characters and the
                                ' method named by resource 353146, called with the marker, returns
                                ' False. The other is when its first character is the resource
                                ' 1052 text. Other values are written unchanged.
                                If TypeName(CellValue) = CStr(GetResourceString(800)) AndAlso IsNumeric(CellValue) Then
                                    If Len(CStr(CellValue)) > 11 AndAlso CBool(CallByName(CellValue, CStr(GetResourceString(353146)), CallType.Method, GetResourceString(1664)) = False) Then
                                        IsText = True
                                    Else
                                        IsText = (Mid(CStr(CellValue), 1, 1) = CStr(GetResourceString(1052)))
                                    End If
                                Else
                                    IsText = False
                                End If
                                If IsText Then
                                    CellValue = GetResourceString(492) & CellValue
                                End If
                                If OutMode <> "" Then
                                    CallByName(oneRow.Cells(RowIndex + 3, ColIndex + 2), CStr(GetResourceString(1540)), CallType.Let, CellValue)
                                Else
                                    ' In text mode each file adds one line with its name and
                                    ' value, and numeric values are added into SumValue as
                                    ' Decimal.
                                    ReportText = ReportText & FilePath & CStr(GetResourceString(1504)) & CStr(CellValue) & CStr(GetResourceString(1006))
                                    If IsNumeric(CellValue) Then
                                        SumValue = SumValue + CDec(CellValue)
                                    End If
                                End If
                            Next
                        Else
                            ' A missing sheet gets a status text in column 2, or a report line in
                            ' text mode, and no values.
                            If OutMode <> "" Then
                                CallByName(oneRow.Cells(RowIndex + 3, 2), CStr(GetResourceString(50036)), CallType.Let, CStr(GetResourceString(588790)))
                            Else
                                ReportText = ReportText & FilePath & CStr(GetResourceString(171924)) & SheetName & CStr(GetResourceString(588812))
                            End If
                        End If
                        ' The one connection object is reused, so it is closed here before the
                        ' next property sets a new connection string and opens it.
                        oAdd1.Close()
                    Else
                        ' Missing files still take a row, so the output rows follow the order of
                        ' the properties.
                        RowIndex = RowIndex + 1
                        If OutMode <> "" Then
                            CallByName(oneRow.Cells(RowIndex + 3, 1), CStr(GetResourceString(50036)), CallType.Let, GetDirectoryValue(CStr(CallByName(DocProp, CStr(GetResourceString(1540)), CallType.Get))))
                            CallByName(oneRow.Cells(RowIndex + 3, 2), CStr(GetResourceString(50036)), CallType.Let, CStr(GetResourceString(588840)))
                        Else
                            ReportText = ReportText & CStr(GetDirectoryValue(CStr(CallByName(DocProp, CStr(GetResourceString(1540)), CallType.Get)))) & CStr(GetResourceString(588856))
                        End If
                    End If
                Next

                ' The summary row is RowIndex + 4. With three cells and two listed files RowIndex
                ' ends at 3, data fills rows 4 to 6, and the summary sits in row 7, spanning
                ' columns 3 to 5.
                If OutMode <> "" Then
                    OutSheet = oneRow
                    OutSheet.Cells.Font.Size = 11
                    CallByName(OutSheet.Rows(1), CStr(GetResourceString(12232)), CallType.Let, Excel.Constants.xlCenter)
                    CallByName(OutSheet.Columns(1), CStr(GetResourceString(12232)), CallType.Let, Excel.Constants.xlLeft)
                    CallByName(OutSheet.Columns(2), CStr(GetResourceString(12232)), CallType.Let, Excel.Constants.xlLeft)
                    CallByName(OutSheet.Cells(RowIndex + 3 + 1, 2), CStr(GetResourceString(50036)), CallType.Let, CStr(GetResourceString(21412)))
                    ' Column 3 of the summary row gets a formula built around RowIndex + 3, the
                    ' last data row. When more than one cell was selected, the late-bound call
                    ' with the resource 35878 named argument targets the range through the last
                    ' value column.
                    CallByName(OutSheet.Cells(RowIndex + 3 + 1, 3), CStr(GetResourceString(60598)), CallType.Let, CStr(GetResourceString(588878)) & CStr(RowIndex + 3) & CStr(GetResourceString(9778)))
                    If SelRange.Cells.Count > 1 Then
                        NewLateBinding.LateCall(OutSheet.Cells(RowIndex + 3 + 1, 3), Nothing, CStr(GetResourceString(122134)), New Object() {OutSheet.Range(OutSheet.Cells(RowIndex + 3 + 1, 3), OutSheet.Cells(RowIndex + 3 + 1, 2 + SelRange.Cells.Count))}, New String() {CStr(GetResourceString(35878))}, Nothing, Nothing, True)
                    End If
                    OutSheet.Columns.ColumnWidth = 15
                    OutSheet.Range(OutSheet.Cells(1, 1), OutSheet.Cells(RowIndex + 3 + 1, 2 + GetRangeCount(SelRange.Cells))).Borders.LineStyle = Excel.XlLineStyle.xlContinuous
                    OutSheet.Range(OutSheet.Cells(1, 1), OutSheet.Cells(1, 2 + GetRangeCount(SelRange.Cells))).Interior.ColorIndex = 19
                    ' These window settings apply to the active window, which is the new workbook
                    ' after Workbooks.Add. The split at column 2 and row 1 keeps the label columns
                    ' and the address row frozen.
                    ExcelApp.ActiveWindow.DisplayGridlines = False
                    ExcelApp.ActiveWindow.SplitColumn = 2
                    ExcelApp.ActiveWindow.SplitRow = 1
                    ExcelApp.ActiveWindow.FreezePanes = True
                    OutSheet.Range(CStr(GetResourceString(587440))).HorizontalAlignment = Excel.Constants.xlRight
                    OutSheet.Range(OutSheet.Cells(2, 3), OutSheet.Cells(3, 2 + SelRange.Cells.Count)).HorizontalAlignment = Excel.Constants.xlCenter
                    ' Row 2 gets the property named by resource 22868 set to True when no title
                    ' column was configured, and row 3 when no title row was configured.
                    If TitleCol = "" Then
                        CallByName(OutSheet.Rows(2), CStr(GetResourceString(22868)), CallType.Let, True)
                    End If
                    If TitleRow = 0 Then
                        CallByName(OutSheet.Rows(3), CStr(GetResourceString(22868)), CallType.Let, True)
                    End If
                    ' The number format is applied to the value rows and the summary row only when
                    ' the format setting is empty.
                    If FormatMode = "" Then
                        OutSheet.Range(OutSheet.Cells(4, 3), OutSheet.Cells(RowIndex + 3 + 1, 2 + GetRangeCount(SelRange.Cells))).NumberFormatLocal = CStr(GetResourceString(549792))
                    End If
                    OutSheet = Nothing
                End If

                ' Text mode only runs for a single selected cell, so SelRange.Value is a scalar.
                ' The report first gets the sum of the listed files. The current cell's value is
                ' then put at the top, and a second total that includes it is appended.
                If OutMode = "" Then
                    ReportText = ReportText & CStr(GetResourceString(587528)) & CStr(SumValue) & CStr(GetResourceString(47042))
                    CellValue = SelRange.Value
                    If s6ITKDSgQFgOeWJRCR.pVUWPy0TjL21dL1k22.sxMopOl80(CellValue) Then
                        CellValue = GetResourceString(481926)
                    End If
                    ReportText = CStr(GetResourceString(1006)) & ReportText & CStr(GetResourceString(587558)) & CStr(CellValue) & CStr(GetResourceString(1006))
                    If IsNumeric(CellValue) Then
                        SumValue = SumValue + CDec(CellValue)
                    End If
                    ReportText = ReportText & CStr(GetResourceString(587574)) & CStr(SumValue) & CStr(GetResourceString(47042))
                    ' File.WriteAllText replaces any earlier report at the same temporary path,
                    ' and Shell then opens it without waiting.
                    File.WriteAllText(TxtFile, ReportText)
                    Shell(CStr(GetResourceString(587602)) & TxtFile & CStr(GetResourceString(1510)), AppWinStyle.NormalFocus, False, -1)
                End If
                app1.ScreenUpdating = True
                app1.DisplayAlerts = True
                app1 = Nothing
            Catch ex As Exception
                ' The connection is closed before QTTpw3cJRgh runs.
                If oAdd1 IsNot Nothing Then oAdd1.Close()
                QTTpw3cJRgh()
            End Try
        End Sub

        Private Sub SendHotkey()
            ' Does nothing while IsRunning is True. Otherwise it sends the resource 589556 keys
            ' and runs command bar control 3627 through ExecuteCommand.
            If IsRunning = True Then Exit Sub
            ExcelApp.SendKeys(CStr(GetResourceString(589556)))
            ExecuteCommand(ExcelApp.CommandBars.FindControl(Id:=3627))
        End Sub

        Private Sub SaveVersionSetting(ByVal fileN As String, ByVal fileFormat As Integer)
            ' The section name embeds ExcelVersion, so each Excel version keeps its own
            ' file-name-to-format entries. Version 16 writes into a section containing "16", with
            ' the format stored as decimal text.
            SaveSetting(My.Computer.Name, CStr(GetResourceString(159406)) & CStr(ExcelVersion) & CStr(GetResourceString(403086)), fileN, CStr(fileFormat))
        End Sub

        ''' <summary>
        ''' Concatenates one property of every object the resource 589904 query returns, each
        ''' preceded by the resource 1554 text. The result is trimmed and every occurrence of the
        ''' resource 2084 text is removed. A query failure, or a value with no ToString result,
        ''' turns the whole result into "".
        ''' </summary>
        Public Function QueryWmiRecords() As String
            Dim wmi As ManagementObjectSearcher
            Dim Strz As String
            Dim Result As String
            Try
                wmi = New ManagementObjectSearcher(CStr(GetResourceString(589904)))
                Strz = ""
                For Each wmiii As ManagementObject In wmi.Get()
                    Strz = Strz & CStr(GetResourceString(1554)) & wmiii(CStr(GetResourceString(590044))).ToString().Trim()
                Next
                Result = Replace(Trim(Strz), CStr(GetResourceString(2084)), "", 1, -1, CompareMethod.Binary)
            Catch ex As Exception
                Result = ""
            End Try
            Return Result
        End Function

        ''' <summary>
        ''' Unlike QueryWmiRecords, each loop pass overwrites Strz, so only the last returned
        ''' object's value survives; no objects gives "".
        ''' </summary>
        Private Function QueryWmiValue() As String
            Dim Strz As String
            Dim Result As String
            Try
                Dim wmi As New ManagementObjectSearcher(CStr(GetResourceString(590068)))
                Strz = ""
                For Each wmiii As ManagementObject In wmi.Get()
                    Strz = wmiii(CStr(GetResourceString(590130))).ToString().Trim()
                Next
                Result = Strz
            Catch ex As Exception
                Result = ""
            End Try
            Return Result
        End Function

        ''' <summary>
        ''' Reads the stored output path into OutputPath and, if one was found, clears the stored
        ''' value. ShowOutputPath writes it back from OutputPath, so calling that afterwards
        ''' restores the setting.
        ''' </summary>
        Public Sub InitializeOutputPath()
            OutputPath = BuildAddInPath(CStr(GetResourceString(342798)))
            If OutputPath = "" Then
                Exit Sub
            End If
            ShowMessageText(GetResourceString(342798), "")
        End Sub

        Public Sub ShowOutputPath()
            If OutputPath <> "" Then
                ShowMessageText(GetResourceString(342798), OutputPath)
            End If
        End Sub

        ''' <summary>
        ''' Converts the DPI from GetScreenDpi into a percentage of 96: 120 gives 125, 144 gives
        ''' 150, and anything at or below 96 gives 100. The result stays 100 if GetScreenDpi throws.
        ''' </summary>
        Public Function GetDpiScale() As Integer
            GetDpiScale = 100
            Try
                GetDpiScale = GetScreenDpi(False)
                If GetDpiScale <= 96 Then
                    GetDpiScale = 100
                Else
                    GetDpiScale = CInt(GetDpiScale / 96 * 100)
                End If
            Catch ex As Exception
                QTTpw3cJRgh()
            End Try
        End Function

        ''' <summary>
        ''' Every literal in the module comes through this lookup by integer id in
        ''' TextDecoding.TextDecoder.
        ''' </summary>
        Friend Function GetResourceString(ByVal a As Integer) As Object
            Return TextDecoding.TextDecoder.GetString(a)
        End Function

        Friend Function ToDisplayText(ByVal a As Object) As Object
            Return uR9pwyoEpAN(CStr(a))
        End Function

        ''' <summary>
        ''' Same as BuildAddInPath with Object in and out, so it reads a stored setting rather than
        ''' building a path.
        ''' </summary>
        Friend Function ToAddInPath(ByVal a As Object) As Object
            Return BuildAddInPath(CStr(a))
        End Function

        Friend Function CompareTextValues(ByVal a As Object, ByVal b As Object, ByVal e As Boolean) As Object
            Return s6ITKDSgQFgOeWJRCR.pVUWPy0TjL21dL1k22.bOauLSJrs(CStr(a), CStr(b), e)
        End Function

        ''' <summary>
        ''' Thin wrapper used by the Catch blocks of the rca calls.
        ''' </summary>
        Friend Sub CleanUpResources()
            QTTpw3cJRgh()
        End Sub

        Friend Function GetAddInHost() As Object
            Return ExcelAddInHost.AddInHost.GetApplicationWrapper()
        End Function

        ''' <summary>
        ''' The cast throws InvalidCastException when a is not that type; the same holds for every
        ''' cast wrapper below.
        ''' </summary>
        Friend Function GetHostObject(ByVal a As Object) As Object
            Return CType(a, rUj5NIrvKG9uSN1Hix.CWX93PcfRa1nucOxdU).ig65Br6vgq2
        End Function

        Friend Function GetTabHandle(ByVal a As Object) As Object
            Return CType(a, EXCEL必备工具箱.GNQ).DH
        End Function

        ''' <summary>
        ''' Converts both arguments to String and saves them as a setting through ShowMessage.
        ''' </summary>
        Friend Sub ShowMessageText(ByVal a As Object, ByVal b As Object)
            ShowMessage(CStr(a), CStr(b))
        End Sub

        Friend Function GetTaskPaneObject() As Object
            Return CustomPane
        End Function

        Friend Function GetAppObject() As Object
            Return My.Computer
        End Function

        ''' <summary>
        ''' Excel.Range.Count, used to compare area extents with whole rows and columns and to size
        ''' the output grid.
        ''' </summary>
        Friend Function GetRangeCount(ByVal a As Object) As Integer
            Return CType(a, Excel.Range).Count
        End Function

        Friend Sub SetDisplayGridlines(ByVal a As Object, ByVal b As Boolean)
            CType(a, Excel.Window).DisplayGridlines = b
        End Sub

        Friend Sub SetFreezePanes(ByVal a As Object, ByVal b As Boolean)
            CType(a, Excel.Window).FreezePanes = b
        End Sub

        Friend Function GetSheetCount(ByVal a As Object) As Integer
            Return CType(a, Excel.Sheets).Count
        End Function

        Friend Function GetWorkbookCount(ByVal a As Object) As Integer
            Return CType(a, Excel.Workbooks).Count
        End Function

        Friend Function IsEmptyValue(ByVal a As Object) As Boolean
            Return s6ITKDSgQFgOeWJRCR.pVUWPy0TjL21dL1k22.sxMopOl80(a)
        End Function

        ''' <summary>
        ''' Returns the text after the last separator, as GetDirectoryPath does.
        ''' </summary>
        Friend Function GetDirectoryValue(ByVal a As Object) As Object
            Return GetDirectoryPath(CStr(a))
        End Function

        Friend Function GetCalculationMode(ByVal a As Object) As Excel.XlCalculation
            Return CType(a, Excel._Application).Calculation
        End Function

        Friend Function IsSheetProtected(ByVal a As Object) As Boolean
            Return CType(a, Excel._Worksheet).ProtectContents
        End Function

        Friend Sub ActivateSheet(ByVal a As Object)
            CType(a, Excel._Worksheet).Activate()
        End Sub

        Friend Function GetFileFormat(ByVal a As Object) As Excel.XlFileFormat
            Return CType(a, Excel._Workbook).FileFormat
        End Function

        Friend Function GetSettingsValue(ByVal a As Object) As Object
            Return CType(a, EXCEL必备工具箱.XJFZDB).SL
        End Function

        Friend Sub InvokeSendHotkey()
            SendHotkey()
        End Sub

        ''' <summary>
        ''' This stores a setting through SaveVersionSetting, with b as the format number.
        ''' </summary>
        Friend Sub WriteLog(ByVal a As Object, ByVal b As Integer)
            SaveVersionSetting(CStr(a), b)
        End Sub

        Friend Function HasValidLicense() As Boolean
            Return RlVpw7YbvvZ()
        End Function

        Friend Sub ResetState()
            HrTpwbZdm3L()
        End Sub

        ''' <summary>
        ''' Executes a command bar control; SendHotkey passes one obtained from FindControl.
        ''' </summary>
        Friend Sub ExecuteCommand(ByVal a As Object)
            CType(a, Microsoft.Office.Core.CommandBarControl).Execute()
        End Sub

        Friend Function IsPathValid(ByVal a As Object) As Boolean
            Return s6ITKDSgQFgOeWJRCR.pVUWPy0TjL21dL1k22.PtC25boYG(CStr(a))
        End Function

        Friend Function ConcatText(ByVal a As Object, ByVal b As Object) As Object
            Return jjTpsaOaVk2(CStr(a), CStr(b))
        End Function

        Friend Function GetManagementEnumerator(ByVal a As Object) As Object
            Return CType(a, ManagementObjectCollection).GetEnumerator()
        End Function

        Friend Function GetDefaultSetting() As Object
            Return y1FpsVmEceP()
        End Function

        Friend Function CombineText(ByVal a As Object, ByVal b As Object) As Object
            Return BrVpstXlrdi(CStr(a), CStr(b))
        End Function

        Friend Function ReplaceText(ByVal a As Object, ByVal b As Object) As Object
            Return LxOpsTRfoJT(CStr(a), CStr(b))
        End Function

        Friend Sub SendInfoMessage(ByVal a As Object, ByVal b As Object)
            RVdpsZ6wklc(CStr(a), CStr(b))
        End Sub

        Friend Function GetGroupName(ByVal a As Object) As Object
            Return CType(a, EXCEL必备工具箱.GNQ).GrpGJX
        End Function

        ''' <summary>
        ''' Object-typed form of RunRcaCommand, which returns "" when the native call fails.
        ''' </summary>
        Friend Function ExecuteRcaCommand(ByVal a As Object, ByVal b As Object) As Object
            Return RunRcaCommand(CStr(a), CStr(b))
        End Function

        Friend Function GetFirstTab(ByVal a As Object) As Object
            Return CType(a, EXCEL必备工具箱.GNQ).Tab1
        End Function

        Friend Function IsAddInEnabled() As Boolean
            Return s6ITKDSgQFgOeWJRCR.pVUWPy0TjL21dL1k22.qdhmD63aj()
        End Function

        Friend Function GetMenuButtonObject() As Object
            Return MenuCTCX
        End Function

        Friend Sub RefreshState()
            IWtpwPcZYQY()
        End Sub

        ''' <summary>
        ''' Returns the window class text from GetClassText for a handle.
        ''' </summary>
        Friend Function GetWindowClassText(ByVal a As Integer) As Object
            Return GetClassText(a)
        End Function

        ''' <summary>
        ''' Hwnd of an Excel window as an Integer.
        ''' </summary>
        Friend Function GetWindowHandle(ByVal a As Object) As Integer
            Return CType(a, Excel.Window).Hwnd
        End Function

    End Module
End Namespace
