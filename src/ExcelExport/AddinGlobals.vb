' Holds the add-in's shared state for the Excel host, plus the calls into the native rca library.
' RunStartupCheck finds the library file for the current bitness. It checks the file's byte length
' and MD5 digest against stored values and reports a mismatch or a missing file in a message box.
' IsNativeLibraryReady and ReadRcaString call the library through the x86 or x64 declarations,
' chosen by pointer size. Two handlers on the WithEvents task pane save its visibility and dock
' layout through SaveSetting.
Imports Microsoft.Office.Tools
Imports Microsoft.Office.Core
Imports System.IO
Imports System.Security.Cryptography

Namespace ExcelExport
Partial Module AddinGlobals
    '全局变量
    Public ExcelApp As Microsoft.Office.Interop.Excel.Application = ExcelAddInHost.AddInHost.ThisAddIn.Application
    ''' <summary>
    ''' Val reads the leading number of the host's version string, so a version such as "16.0" gives
    ''' 16. This works because field initializers run in textual order, so ExcelApp is already
    ''' assigned here.
    ''' </summary>
    Public ExcelVersion As Integer = CInt(Val(ExcelApp.Version))
    Public FormHandles As New Dictionary(Of String, Integer)
    Public WithEvents MenuCTCX As CommandBarButton
    Public ScalePercent As Integer
    Public IsInitialized As Boolean
    Public IsRunning As Boolean
    Public IsWpsHost As Boolean
    Public IsVisible As Boolean
    Public IsEnabled As Boolean
    Public CurrentSettings As EXCEL必备工具箱.SettingsData
    Public IsDebugMode As Boolean
    Public ConfigStore As EXCEL必备工具箱.CellLookupForm
    Public ReportState As ProgressTracker
    Public Rules As NamePair()
    Public IsBusy As Boolean
    Public HighlightEnabled As Boolean
    Public HighlightColor As Integer
    Public TaskPaneControl As EXCEL必备工具箱.MyTaskPane
    Public IsClosing As Boolean
    Public LastFilePath As String
    Public LastSheetName As String
    Public StatusText As String = CStr(GetResourceString(584464))
    Public SelectionCache As Object
    Public WorkbookPaths As String()
    Public SheetTitles As String()
    Public SavedState As Object

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below receive its VisibleChanged and
    ''' DockPositionChanged events for whatever pane object is assigned to this field.
    ''' </summary>
    Public WithEvents TaskPane As CustomTaskPane

#Region "窗口信息"
    Private Declare Function SetForegroundWindow Lib "user32" Alias "SetForegroundWindow" (ByVal hwnd As Integer) As Integer
    Private Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As String) As Integer
    Private Declare Function FindWindowEx Lib "user32" Alias "FindWindowExA" (ByVal hWnd1 As Integer, ByVal hWnd2 As Integer, ByVal lpsz1 As String, ByVal lpsz2 As String) As Integer
#End Region

#Region "rca.dll 接口 (x86/x64)"
    ''' <summary>
    ''' Each export is declared for two library builds. The callers below pick the X64 declaration
    ''' when IntPtr.Size is 8, because a process can load only the library matching its own bitness.
    ''' </summary>
    Private Declare Function U00 Lib "rca.dll" (ByVal s As String) As Boolean
    Private Declare Function U01 Lib "rca.dll" (ByVal a As String, ByVal b As String, ByVal c As String) As Boolean
    Private Declare Function U03 Lib "rca.dll" (ByVal c As String, ByVal d As String) As Boolean

    Private Declare Function U00X64 Lib "rcaX64.dll" (ByVal s As String) As Boolean
    Private Declare Function U01X64 Lib "rcaX64.dll" (ByVal a As String, ByVal b As String, ByVal c As String) As Boolean
    Private Declare Function U03X64 Lib "rcaX64.dll" (ByVal c As String, ByVal d As String) As Boolean
#End Region

    Public Declare Function GetKeyState Lib "user32" (ByVal nVirtKey As Integer) As Short
    Private Declare Function GetWindow Lib "user32" (ByVal hwnd As Integer, ByVal wCmd As Integer) As Integer
    Private Declare Function GetClassName Lib "user32" Alias "GetClassNameA" (ByVal hwnd As Integer, ByVal lpClassName As String, ByVal nMaxCount As Integer) As Integer
    Private Declare Function GetDC Lib "user32" (ByVal hwnd As Integer) As Integer '句柄
    Private Declare Function GetDeviceCaps Lib "gdi32" (ByVal hdc As Integer, ByVal nIndex As Integer) As Integer
    Private Declare Function ReleaseDC Lib "user32.dll" (ByVal hwnd As Integer, ByVal hdc As Integer) As Integer '句柄,DC编号
    Private Declare Function SetProcessDPIAware Lib "user32.dll" () As Boolean

    ''' <summary>
    ''' Returns True only when the library file exists, its length matches the allowed size for the
    ''' current bitness, and its MD5 hex text matches the expected text. Every other path, including
    ''' any exception, returns False.
    ''' </summary>
    Public Function RunStartupCheck(Optional showMessage As Boolean = True) As Boolean
        Dim filePath As String
        Dim expected As String
        Dim fileBytes As Byte()
        Dim hashBytes As Byte()
        Dim hexText As String
        Dim i As Integer
        Dim sizes As List(Of String)
        Dim passed As Boolean = False
        Try
            Dim is64Bit As Boolean = False
            If IntPtr.Size = 8 Then
                is64Bit = True
            End If
            ' The file name gets an extra middle segment only in a 64-bit process, so the two
            ' builds are checked under different file names.
            Dim fileName As String = ResolveText(ResourceStrings.StringTable.GetString(699680)) & IIf(is64Bit, ResolveText(ResourceStrings.StringTable.GetString(699708)), "") & GetResourceString(699736)
            filePath = CStr(ToStringValue(ResolveText(CStr(GetResourceString(699748))))) & ResourceStrings.StringTable.GetString(400) & fileName
            If File.Exists(filePath) Then
                sizes = New List(Of String)
                expected = ""
                If is64Bit Then
                    sizes.Add(ResourceStrings.StringTable.GetString(700990))
                    expected = ResourceStrings.StringTable.GetString(701006)
                Else
                    sizes.Add(ResourceStrings.StringTable.GetString(700708))
                    expected = CStr(GetResourceString(700724))
                End If
                fileBytes = My.Computer.FileSystem.ReadAllBytes(filePath)
                ' The length is compared as text, so the listed size must be the exact decimal
                ' byte count. A file of any other length is never hashed.
                If sizes.Contains(CStr(fileBytes.Length)) Then
                    hashBytes = MD5.Create().ComputeHash(fileBytes)
                    hexText = ""
                    For i = 0 To hashBytes.Length - 1
                        ' Each byte of the 16-byte digest is appended in order using the resource
                        ' format string, building the text compared below.
                        hexText = hexText & hashBytes(i).ToString(CStr(GetResourceString(56280)))
                    Next
                    ' Only the expected text without its last three characters is compared. For an
                    ' expected value of 35 characters, the first 32 are compared with the digest
                    ' text.
                    If hexText = Left(expected, Len(expected) - 3) Then
                        passed = True
                    End If
                Else
                    AssignText(ResourceStrings.StringTable.GetString(701272), CStr(Len(filePath)))
                    passed = False
                End If
                ' A size mismatch and a digest mismatch both end at this one message.
                If Not passed Then
                    MsgBox(GetTextValue(GetResourceString(701280)))
                End If
                fileBytes = Nothing
            ElseIf showMessage Then
                MsgBox(ResolveText(CStr(GetResourceString(699784))) & filePath & ResolveText(CStr(GetResourceString(699836))) & CStr(GetResourceString(105818)) & ResolveText(ResourceStrings.StringTable.GetString(699888)) & CStr(GetResourceString(105818)) & ResolveText(CStr(GetResourceString(700076))), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
            Else
                MsgBox(ResolveText(ResourceStrings.StringTable.GetString(700544)), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
            End If
        Catch ex As Exception
            ' Any failure while building the path, reading the file or hashing is reported here,
            ' and the method then returns False.
            ReportError()
        End Try
        Return passed
    End Function

    ''' <summary>
    ''' Passes path to the native library and returns its answer. If the call throws, for example
    ''' because the DLL cannot be loaded, Excel's state is restored and the default False is
    ''' returned.
    ''' </summary>
    Public Function IsNativeLibraryReady(path As String) As Boolean
        Dim ready As Boolean
        Try
            Dim is64Bit As Boolean = False
            If IntPtr.Size = 8 Then
                is64Bit = True
            End If
            If is64Bit Then
                ready = U00X64(path)
            Else
                ready = U00(path)
            End If
        Catch ex As Exception
            RestoreExcelState()
        End Try
        Return ready
    End Function

    ''' <summary>
    ''' Returns the text the native call writes for source and key. It returns an empty string when
    ''' the call reports failure or throws.
    ''' </summary>
    Public Function ReadRcaString(source As String, key As String) As String
        Dim is64Bit As Boolean
        Dim ok As Boolean
        Dim buffer As String
        ' The native side writes its result into this preallocated buffer of 1024 null characters,
        ' so the result can be no longer than that.
        buffer = StrDup(1024, Chr(0))
        Try
            is64Bit = False
            If IntPtr.Size = 8 Then
                is64Bit = True
            End If
            If is64Bit Then
                ok = U01X64(source, key, buffer)
            Else
                ok = U01(source, key, buffer)
            End If
            If ok Then
                ' On success, every occurrence of a resource-defined substring is removed from the
                ' buffer before it is returned.
                buffer = buffer.Replace(ResourceStrings.StringTable.GetString(524078), "")
            End If
        Catch ex As Exception
            RestoreExcelState()
        End Try
        ' ok stays False if the call threw, so an exception also gives the empty string.
        If ok Then
            Return buffer
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Despite its name, this runs on the pane's VisibleChanged event. It copies the pane's
    ''' visibility into the ribbon's DH check state, then saves either a value or an empty string
    ''' under one setting key.
    ''' </summary>
    Private Sub OnMenuButtonClick(sender As Object, e As EventArgs) Handles TaskPane.VisibleChanged
        ' Skipped while closing, so visibility changes during shutdown leave both the ribbon check
        ' state and the saved setting unchanged.
        If IsClosing Then
            Exit Sub
        End If
        CType(GetWrappedValue(OfficeAddIn.AddInHost.GetAppWrapper()), EXCEL必备工具箱.ExcelToolsRibbon).DH.Checked = TaskPane.Visible
        If CType(GetWrappedValue(OfficeAddIn.AddInHost.GetAppWrapper()), EXCEL必备工具箱.ExcelToolsRibbon).DH.Checked Then
            SaveSetting(CStr(GetResourceString(578574)), CStr(GetResourceString(10170)))
        Else
            SaveSetting(ResourceStrings.StringTable.GetString(578574), "")
        End If
    End Sub

    Private Sub OnDockPositionChanged(sender As Object, e As EventArgs) Handles TaskPane.DockPositionChanged
        ' The dock position is stored as its integer enum value.
        SaveSetting(ResourceStrings.StringTable.GetString(580078), CStr(CInt(TaskPane.DockPosition)))
        If TaskPane.DockPosition = MsoCTPDockPosition.msoCTPDockPositionBottom Or TaskPane.DockPosition = MsoCTPDockPosition.msoCTPDockPositionTop Then
            ' Top and bottom docking record a height, and side docking records a width, both under
            ' the same key. Sizes of 10 or less are not recorded, so a collapsed pane does not
            ' replace the last recorded size.
            If TaskPane.Height > 10 Then
                SaveSetting(CStr(GetResourceString(489674)), CStr(GetHostObject().Height))
            End If
        Else
            If TaskPane.Width > 10 Then
                AssignText(ResourceStrings.StringTable.GetString(489674), CStr(TaskPane.Width))
            End If
        End If
    End Sub

End Module
End Namespace
