' Holds the add-in's shared state in module-level fields and wraps Win32 and native-library calls.
' Field initializers run when the module is first touched and read the Excel Application from
' Globals.ThisAddIn, so the add-in must already be started before any member here is used.
' ValidateLicense checks a bitness-specific file on disk by byte length and MD5 against values
' from the string table. CheckNativeLibrary and QueryNativeString forward to rca.dll or
' rcaX64.dll, chosen by IntPtr.Size. All three catch exceptions and report them through
' AddinGlobals.ReportError instead of throwing.
Imports System.Security.Cryptography

Imports Microsoft.Office.Tools

Imports Microsoft.Office.Core

Namespace ExcelExport
Partial Friend Module ExcelExporter
''' <summary>
''' excel 程序定义
''' </summary>
Public ExcelApp As Microsoft.Office.Interop.Excel.Application = Globals.ThisAddIn.Application

''' <summary>
''' excel 版本号
''' </summary>
Public ErrorCode As Integer = CInt(Val(ExcelApp.Version))

Public NameToIndexMap As Dictionary(Of String, Integer) = New Dictionary(Of String, Integer)

Public WithEvents menuButton As CommandBarButton

Public MenuCommandId As Integer = 101

Public IsPaneLoaded As Boolean = False

Public IsEnabled As Boolean = False

Public PendingFlag As Boolean = False

Public IsPaneDocked As Boolean = False

Public CurrentOptions As EXCEL必备工具箱.ToolboxOptions

Public IsBusy As Boolean = False

Public ToolboxState As EXCEL必备工具箱.ToolboxStatus

Public CurrentProfile As ConfigData

Public ProfileEntries() As ProfileItem

Public IsNotifyEnabled As Boolean = False

Public IsMenuInstalled As Boolean = False

Public HighlightColor As Integer = 13434879

Public ToolboxPane As EXCEL必备工具箱.MyTaskPane

Public IsFirstRun As Boolean = False

Public StatusText As String

Public AppDataPath As String

''' <summary>
''' Evaluated once, at module initialization, from the string table.
''' </summary>
Public LocalizedText As String = StringTable.Decoder.GetText(690622)

Public CachedValue As Object

Public ArgumentList() As String

Public ItemNames() As String

Public DisabledFlag As Object = False

Public WithEvents CurrentTaskPane As CustomTaskPane

''' <summary>
''' 强制置顶 窗口
''' </summary>
Private Declare Function SetForegroundWindow Lib "user32" Alias "SetForegroundWindow" (ByVal hWnd As Integer) As Integer
''' <summary>
''' 查询窗口
''' </summary>
Private Declare Function FindWindowA Lib "user32" Alias "FindWindowA" (ByVal className As String, ByVal windowName As String) As Integer
''' <summary>
''' 查询窗口
''' </summary>
Private Declare Function FindWindowExA Lib "user32" Alias "FindWindowExA" (ByVal parentHandle As Integer, ByVal childAfter As Integer, ByVal className As String, ByVal windowName As String) As Integer
''' <summary>
''' These six entries form 32-bit and 64-bit pairs with matching signatures. Each caller picks the
''' pair by IntPtr.Size, because a process can only load a DLL of its own bitness.
''' </summary>
Private Declare Function U00 Lib "rca.dll" Alias "U00" (ByVal text As String) As Boolean
Private Declare Function U01 Lib "rca.dll" Alias "U01" (ByVal name As String, ByVal key As String, ByVal buffer As String) As Boolean
Private Declare Function U03 Lib "rca.dll" Alias "U03" (ByVal source As String, ByVal target As String) As Boolean
Private Declare Function U00X64 Lib "rcaX64.dll" Alias "U00X64" (ByVal text As String) As Boolean
Private Declare Function U01X64 Lib "rcaX64.dll" Alias "U01X64" (ByVal name As String, ByVal key As String, ByVal buffer As String) As Boolean
Private Declare Function U03X64 Lib "rcaX64.dll" Alias "U03X64" (ByVal source As String, ByVal target As String) As Boolean
''' <summary>
''' 获取 按键状态
''' </summary>
Public Declare Function GetKeyState Lib "user32" Alias "GetKeyState" (ByVal virtualKey As Integer) As Short
''' <summary>
''' 查询窗口
''' </summary>
Private Declare Function GetWindow Lib "user32" Alias "GetWindow" (ByVal hWnd As Integer, ByVal command As Integer) As Integer
''' <summary>
''' 获取窗口class 名称
''' </summary>
Private Declare Function GetClassNameA Lib "user32" Alias "GetClassNameA" (ByVal hWnd As Integer, ByVal className As String, ByVal maxCount As Integer) As Integer
''' <summary>
''' 获取DC 屏幕句柄
''' </summary>
Private Declare Function GetDC Lib "user32" Alias "GetDC" (ByVal hWnd As Integer) As Integer
''' <summary>
''' 获取dc 的值
''' </summary>
Private Declare Function GetDeviceCaps Lib "gdi32" Alias "GetDeviceCaps" (ByVal hdc As Integer, ByVal index As Integer) As Integer

''' <summary>
''' 释放DC 获取的句柄
''' </summary>
Private Declare Function ReleaseDC Lib "user32.dll" Alias "ReleaseDC" (ByVal hWnd As Integer, ByVal hdc As Integer) As Integer
''' <summary>
''' 取消 windows dpi 缩放
''' </summary>
Private Declare Function SetProcessDPIAware Lib "user32.dll" Alias "SetProcessDPIAware" () As Boolean

''' <summary>
''' Runs as the module's type initializer, so TaskPanes exists before any member of the module is
''' accessed.
''' </summary>
Sub New()
	TaskPanes = New Dictionary(Of Integer, CustomTaskPane)
End Sub


''' <summary>
''' Returns True only when the file exists, its length is one of the accepted sizes and its MD5 text
''' matches. Every failure path leaves the result False, and showPrompt only changes which message
''' is shown when the file is missing.
''' </summary>
Public Function ValidateLicense(Optional showPrompt As Boolean = True) As Boolean
    Dim result As Boolean
    Dim fileName As String
    Dim sizes As List(Of String)
    Dim expected As String
    Dim content, hash As Byte()
    Dim hex As String
    Dim filePath As String
    Dim is64 As Boolean

    result = False
    Try
        is64 = False
        ' An 8-byte pointer means a 64-bit process, which selects the 64-bit file name, size and
        ' hash below.
        If IntPtr.Size = 8 Then
            is64 = True
        End If

        fileName = DecodeText(StringTable.Decoder.GetText(690746)) & IIf(is64, ResolveName(GetString(690774)), "") & StringTable.Decoder.GetText(690802)

        ' The base folder comes from a setting, followed by a fixed subfolder and the
        ' bitness-specific file name.
        filePath = IO.Path.Combine(ReadSetting(CStr(ResolveName(StringTable.Decoder.GetText(690814)))), CStr(GetString(6482)), fileName)

        If IO.File.Exists(filePath) Then
            ' The list holds a single accepted size, stored as text.
            sizes = New List(Of String)
            expected = ""
            If is64 Then
                sizes.Add(CStr(GetString(692056)))
                expected = CStr(GetString(692072))
            Else
                sizes.Add(CStr(GetString(691774)))
                expected = CStr(GetString(691790))
            End If

            content = My.Computer.FileSystem.ReadAllBytes(filePath)

            ' Lengths are compared as strings, so a 4096-byte file matches only if the stored
            ' entry is exactly the text "4096".
            If sizes.Contains(CStr(content.Length)) Then
                hash = New MD5CryptoServiceProvider().ComputeHash(content)
                hex = ""
                For i As Integer = 0 To hash.Length - 1
                    ' Each of the 16 MD5 bytes is appended using a format string from the string
                    ' table, building one hex text.
                    hex = hex & hash(i).ToString(StringTable.Decoder.GetText(54492))
                Next
                ' The last three characters of the expected value are ignored. For an expected
                ' text of length n, only its first n-3 characters must equal the computed hex.
                If hex = Left(expected, Len(expected) - 3) Then
                    result = True
                End If
            Else
                ' On a size mismatch the hash is never computed, and ApplyText receives the length
                ' of the path, not of the file.
                ApplyText(GetString(692338), CStr(Len(filePath)))
                result = False
            End If

            If Not result Then
                MsgBox(ResolveName(GetString(692346)), MsgBoxStyle.OkOnly, Nothing)
            End If

            content = Nothing
        Else
            If showPrompt Then
                MsgBox(CStr(ResolveName(GetString(690850))) & filePath & DecodeText(StringTable.Decoder.GetText(690902)) & StringTable.Decoder.GetText(100862) & DecodeText(StringTable.Decoder.GetText(690954)) & CStr(GetString(100862)) & DecodeText(StringTable.Decoder.GetText(691142)), MsgBoxStyle.Information, StringTable.Decoder.GetText(512))
            Else
                MsgBox(DecodeText(CStr(GetString(691610))), MsgBoxStyle.Information, GetString(512))
            End If
        End If
    Catch ex As Exception
        ' Any exception, including a read failure, is reported here and the method returns False.
        AddinGlobals.ReportError()
    End Try

    Return result
End Function

''' <summary>
''' A missing DLL or entry point raises an exception that is caught here, so the Boolean stays at
''' its default of False.
''' </summary>
Public Function CheckNativeLibrary(text As String) As Boolean
    Dim result As Boolean
    Try
        Dim is64 As Boolean = False
        If IntPtr.Size = 8 Then
            is64 = True
        End If
        If is64 Then
            result = U00X64(text)
        Else
            result = U00(text)
        End If
    Catch ex As Exception
        AddinGlobals.ReportError()
    End Try
    Return result
End Function

Public Function QueryNativeString(name As String, key As String) As String
    Dim result As String
    Dim success As Boolean
    ' A 1024-character buffer of null characters is passed to the native call.
    Dim buffer As String = StrDup(1024, Chr(0))
    Try
        Dim is64 As Boolean = False
        If IntPtr.Size = 8 Then
            is64 = True
        End If
        If is64 Then
            success = U01X64(name, key, buffer)
        Else
            success = U01(name, key, buffer)
        End If
        If success Then
            ' Only on success are all occurrences of a string-table value stripped from the
            ' buffer.
            buffer = buffer.Replace(CStr(GetString(515900)), "")
        End If
    Catch ex As Exception
        AddinGlobals.ReportError()
    End Try
    ' If the call fails or throws before setting success, an empty string is returned instead of
    ' the buffer.
    If success Then
        result = buffer
    Else
        result = ""
    End If
    Return result
End Function

End Module
End Namespace
