' Holds the add-in's shared state: the Excel host and its version, run and visibility flags,
' settings, records, task panes and a highlight colour. It also declares Win32 and native library
' entry points and runs three file checks. ValidateLicense accepts a file only if its size is in
' an allowed list and its MD5 hash matches an expected key. CheckRcaFile and ReadRcaText call the
' 32-bit or 64-bit export according to process bitness. Each check catches its own exceptions and
' calls ReportError, so callers get False or an empty string instead of an exception.
Imports Excel = Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Core
Imports Microsoft.Office.Tools
Imports System.Security.Cryptography

Namespace App.Utilities
Partial Module AddInState

    ''' <summary>
    ''' Field initialisers run when the module is first accessed, so Globals.ThisAddIn.Application
    ''' must already be set at that point.
    ''' </summary>
    Public ExcelApp As Excel.Application = Globals.ThisAddIn.Application
    ''' <summary>
    ''' Val reads the leading numeric part of the version text, so "16.0" becomes 16.
    ''' </summary>
    Public ExcelVersion As Integer = CInt(Val(ExcelApp.Version))
    Public IndexByName As New Dictionary(Of String, Integer)
    Public WithEvents MenuCTCX As CommandBarButton
    Public StatusCode As Integer = 101
    Public IsRunning As Boolean = False
    Public IsAddinActive As Boolean = False
    Public IsDirty As Boolean = False
    Public IsCanceled As Boolean = False
    Public ActiveSettings As EXCEL必备工具箱.ToolboxSettings
    Public IsLoaded As Boolean = False
    Public CurrentOptions As EXCEL必备工具箱.ToolboxOptions
    Public CurrentRecord As HelperRecord
    Public RecordItems As HelperItem()
    Public IsEnabled As Boolean = False
    Public IsVisible As Boolean = False
    Public HighlightColor As Integer = 13434879
    Public TaskPaneControl As EXCEL必备工具箱.MyTaskPane
    Public IsFirstRun As Boolean = False
    Public LastMessage As String
    Public SourcePath As String
    Public TitleText As String = ""
    Public CachedValue As Object
    Public ItemNames As String()
    Public ValueNames As String()
    Public FlagValue As Object = False
    Public WithEvents TaskPane As Microsoft.Office.Tools.CustomTaskPane

    Private Declare Function SetForegroundWindow Lib "user32" Alias "SetForegroundWindow" (ByVal p0 As Integer) As Integer
    Private Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal p0 As String, ByVal p1 As String) As Integer
    Private Declare Function FindWindowEx Lib "user32" Alias "FindWindowExA" (ByVal p0 As Integer, ByVal p1 As Integer, ByVal p2 As String, ByVal p3 As String) As Integer
    ''' <summary>
    ''' Each native function has a 32-bit and a 64-bit declaration. Declare binds only on the first
    ''' call, so the library for the other bitness is never loaded.
    ''' </summary>
    Private Declare Function VerifyRcaFile Lib "rca.dll" Alias "U00" (ByVal p0 As String) As Boolean
    Private Declare Function ReadRcaData Lib "rca.dll" Alias "U01" (ByVal p0 As String, ByVal p1 As String, ByVal p2 As String) As Boolean
    Private Declare Function CheckRcaKey Lib "rca.dll" Alias "U03" (ByVal p0 As String, ByVal p1 As String) As Boolean
    Private Declare Function VerifyRcaFileX64 Lib "rcaX64.dll" Alias "U00X64" (ByVal p0 As String) As Boolean
    Private Declare Function ReadRcaDataX64 Lib "rcaX64.dll" Alias "U01X64" (ByVal p0 As String, ByVal p1 As String, ByVal p2 As String) As Boolean
    Private Declare Function CheckRcaKeyX64 Lib "rcaX64.dll" Alias "U03X64" (ByVal p0 As String, ByVal p1 As String) As Boolean

    Public Declare Function GetKeyState Lib "user32" Alias "GetKeyState" (ByVal p0 As Integer) As Short
    Private Declare Function GetWindow Lib "user32" Alias "GetWindow" (ByVal p0 As Integer, ByVal p1 As Integer) As Integer
    Private Declare Function GetClassName Lib "user32" Alias "GetClassNameA" (ByVal p0 As Integer, ByVal p1 As String, ByVal p2 As Integer) As Integer
    Private Declare Function GetDC Lib "user32" Alias "GetDC" (ByVal p0 As Integer) As Integer
    Private Declare Function GetDeviceCaps Lib "gdi32" Alias "GetDeviceCaps" (ByVal p0 As Integer, ByVal p1 As Integer) As Integer
    Private Declare Function ReleaseDC Lib "user32.dll" Alias "ReleaseDC" (ByVal p0 As Integer, ByVal p1 As Integer) As Integer
    Private Declare Function SetProcessDPIAware Lib "user32.dll" Alias "SetProcessDPIAware" () As Boolean

    ''' <summary>
    ''' Creates the TaskPanes dictionary once, before any other member of the module can use it.
    ''' </summary>
    Sub New()
        TaskPanes = New Dictionary(Of Integer, Microsoft.Office.Tools.CustomTaskPane)
    End Sub

    ''' <summary>
    ''' showMessage only picks which message appears when the file is missing. A failed size or hash
    ''' check always shows its message.
    ''' </summary>
    Public Function ValidateLicense(Optional ByVal showMessage As Boolean = True) As Boolean
        Dim m As String
        Dim n As List(Of String)
        Dim r As Byte()
        Dim s As Byte()
        Dim x As String
        Dim fk As String
        Dim g As String
        Dim result As Boolean = False
        Try
            Dim is64 As Boolean = False
            ' IntPtr.Size is 8 only in a 64-bit process. The flag chooses the suffix added to g
            ' and the size and key pair used.
            If IntPtr.Size = 8 Then
                is64 = True
            End If
            g = ResolveText("") & IIf(is64, ResolveText(""), "") & ""
            ' Builds the path of the file to check by substituting g into a resolved named value.
            m = CStr(ResolveByName(ResolveText(""))).Replace("", g)
            If IO.File.Exists(m) Then
                n = New List(Of String)
                fk = ""
                If Not is64 Then
                    n.Add("")
                    fk = ""
                Else
                    n.Add("")
                    fk = ""
                End If
                r = My.Computer.FileSystem.ReadAllBytes(m)
                ' The allowed sizes are kept as text, so the length is converted before the
                ' lookup. For example, a 2048-byte file passes only if "2048" is in n.
                If n.Contains(CStr(r.Length)) Then
                    ' The MD5 digest has 16 bytes. The loop joins each formatted byte into x,
                    ' which is then compared as a string.
                    s = MD5.Create().ComputeHash(r)
                    x = ""
                    For i As Integer = 0 To s.Length - 1
                        x = x & s(i).ToString("")
                    Next
                    ' Only the part of fk before its last three characters is compared. If fk has
                    ' fewer than three characters, Left gets a negative length and throws; the
                    ' Catch handles it and the function returns False.
                    If x = Left(fk, Len(fk) - 3) Then
                        result = True
                    End If
                Else
                    ' On a size mismatch, the length of the path text is recorded under a named
                    ' value before the failure message is shown.
                    SetNamedValue("", CStr(Len(m)))
                    result = False
                End If
                If Not result Then
                    MsgBox(ResolveText(""))
                End If
                r = Nothing
            Else
                If showMessage Then
                    MsgBox(ResolveText("") & m & CStr(ResolveValue("")) & "" & ResolveText("") & "" & ResolveText(""), MsgBoxStyle.Information, "")
                Else
                    MsgBox(ResolveText(""), MsgBoxStyle.Information, "")
                End If
            End If
        Catch ex As Exception
            ' Any exception leaves result at its last value, normally False, and the function
            ' still returns it.
            AddinGlobals.ReportError()
        End Try
        Return result
    End Function

    ''' <summary>
    ''' If the native call throws, result keeps its default of False.
    ''' </summary>
    Public Function CheckRcaFile(ByVal fileName As String) As Boolean
        Dim result As Boolean
        Try
            Dim is64 As Boolean = False
            If IntPtr.Size = 8 Then
                is64 = True
            End If
            If Not is64 Then
                result = VerifyRcaFile(fileName)
            Else
                result = VerifyRcaFileX64(fileName)
            End If
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
        Return result
    End Function

    Public Function ReadRcaText(ByVal source As String, ByVal key As String) As String
        Dim result As String
        Dim s As String
        Dim x As Boolean
        ' The 1024-character zero-filled buffer is passed for the native routine to write into, so
        ' returned text is limited to that length.
        s = StrDup(1024, Chr(0))
        Try
            Dim is64 As Boolean = False
            If IntPtr.Size = 8 Then
                is64 = True
            End If
            If is64 Then
                x = ReadRcaDataX64(source, key, s)
            Else
                x = ReadRcaData(source, key, s)
            End If
            If x Then
                ' The buffer is cleaned up only when the native call reports success.
                s = s.Replace("", "")
            End If
        Catch ex As Exception
            ReportError()
        End Try
        ' If the native call failed or threw, x is still False and an empty string is returned.
        If x Then
            result = s
        Else
            result = ""
        End If
        Return result
    End Function

End Module
End Namespace
