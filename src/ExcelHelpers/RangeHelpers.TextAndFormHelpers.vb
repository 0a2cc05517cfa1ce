' Helpers for text cleanup, unique worksheet names, segment extraction, single-instance forms and
' font selection. ExtractWorkbookText and ReplaceCharacters both run input through NormalizeText
' first and report failures through ExcelHost.ApplicationState. GetOrRestoreForm keeps one live
' form per form type through the window handles stored in AddinGlobals.FormHandles.
' FindInstalledFontName returns a fallback font name unless a preferred family is installed.
Imports System.Net.NetworkInformation
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop.Excel
Imports Microsoft.VisualBasic.ApplicationServices
Imports Microsoft.Web.WebView2.Core
Imports Microsoft.Web.WebView2.WinForms
Imports Newtonsoft.Json.Linq
Imports ZXing

Namespace ExcelHelpers
Partial Module RangeHelpers

    Public Function ReplaceCharacters(ByVal a As String, Optional ByVal b As String = "") As String
        Dim e As String = a
        Try
            ' If anything throws, the error is reported and e is returned as far as it got,
            ' possibly still the raw input.
            e = NormalizeText(a)
            ' Each character the platform forbids in file names is replaced by b; with the default
            ' empty b it is simply removed.
            For Each n As Char In System.IO.Path.GetInvalidFileNameChars()
                e = Replace(e, CStr(n), b)
            Next
        Catch ex As Exception
            ExcelHost.ApplicationState.ReportError()
        End Try
        Return e
    End Function

    Public Function ExtractWorkbookText(ByVal a As String, ByVal b As Workbook, Optional ByVal e As String = "") As String
        Dim m As String = ""
        Dim n As String = ""
        Try
            If a Is Nothing Then Return ""
            m = NormalizeText(a)
            If a = "" Then Return ""
            ' Each character of the looked-up string is replaced by e in the normalized text.
            For Each 非法字符 As String In CStr(LookupString(64694))
                m = Replace(m, 非法字符, e)
            Next
            ' The result is cut to 31 characters before any uniqueness check; with no workbook
            ' this cut text is the result.
            m = Left(m, 31)
            If b Is Nothing Then Return m
            Dim mArr As List(Of String) = New List(Of String)
            Dim 工作表名 As String = ""
            Dim 当前字符 As String = ""
            Dim i As Integer
            For i = 1 To b.Sheets.Count
                工作表名 = CStr(CallByName(b.Sheets(i), CStr(LookupString(43420)), CallType.Get))
                工作表名 = Replace(工作表名, CStr(LookupString(52286)), CStr(LookupString(7844)))
                工作表名 = Replace(工作表名, CStr(LookupString(52292)), StringResources.ComponentInitializer.GetText(7394))
                mArr.Add(工作表名)
            Next
            n = Replace(m, CStr(LookupString(52286)), CStr(LookupString(7844)))
            n = Replace(n, StringResources.ComponentInitializer.GetText(52292), CStr(LookupString(7394)))
            If mArr.Contains(n) Then
                ' A name that reaches this point has at most 31 characters, and any of 28 or more
                ' is cut to 28, leaving room for a suffix.
                If Len(n) >= 28 Then
                    n = Left(n, 28)
                    m = Left(m, 28)
                End If
                Dim 数字开始 As Integer = 0
                Dim 位置 As Integer
                ' Scans backwards to find where the run of trailing characters from the looked-up
                ' set begins; if the last character is not in the set, 数字开始 stays 0.
                For 位置 = Len(n) To 1 Step -1
                    当前字符 = Mid(n, 位置, 1)
                    If StringResources.ComponentInitializer.GetText(64048).Contains(当前字符) Then
                        数字开始 = 位置
                    Else
                        Exit For
                    End If
                Next
                If 数字开始 = 0 Then
                    ' A name that was not cut above is checked against the workbook in turn with the
                    ' suffix (cutting again would drop the suffix and come back to the same name).
                    m = m & StringResources.ComponentInitializer.GetText(64716)
                    If Len(n) < 28 Then m = ExtractWorkbookText(m, b, e)
                Else
                    工作表名 = Mid(n, 数字开始, Len(n) - 数字开始 + 1)
                    Do
                        工作表名 = Format(Val(工作表名) + 1, StrDup(Len(工作表名), StringResources.ComponentInitializer.GetText(21708)))
                        If 工作表名 = CStr(LookupString(64722)) Then
                            工作表名 = StringResources.ComponentInitializer.GetText(64734)
                        End If
                    Loop While mArr.Contains(Left(n, 数字开始 - 1) & 工作表名)
                    m = Left(m, 数字开始 - 1) & 工作表名
                End If
            End If
        Catch ex As Exception
            ExcelHost.ApplicationState.ReportError()
        End Try
        Return m
    End Function

    ''' <summary>
    ''' Returns the text between the g-th b and the e after it. For a = "[x][y]", b = "[", e = "]",
    ''' g = 2: the first pass leaves "x][y]", finds "]" at 2 and skips to "[y]"; the second pass
    ''' leaves "y]" and returns "y". If e is missing, the result is an empty string.
    ''' </summary>
    Public Function ExtractNthSegment(ByVal a As String, ByVal b As String, ByVal e As String, Optional ByVal g As Integer = 1) As String
        Dim r As String
        Dim m As Integer
        Dim i As Integer
        Dim arr As Integer
        Dim 查返回的值 As String
        r = ""
        查返回的值 = ""
        m = 0
        arr = 0
        Try
            For i = 1 To g
                m = InStr(a, b)
                If m > 0 Then
                    a = Right(a, Len(a) - m - Len(b) + 1)
                    arr = InStr(a, e)
                    If arr <= 0 Then Exit For
                    If i = g Then
                        查返回的值 = Left(a, arr - 1)
                    Else
                        a = Right(a, Len(a) - arr - Len(e) + 1)
                    End If
                End If
            Next
            r = 查返回的值
        Catch ex As Exception
            ReleaseApplication()
        End Try
        Return r
    End Function

    Public Function GetOrRestoreForm(ByRef a As Form) As Form
        Dim 过程 As Form
        过程 = Nothing
        Try
            ' Forms are keyed by type name, so at most one live instance per form class is kept.
            If AddinGlobals.FormHandles.Keys.Contains(a.GetType().Name) Then
                Try
                    过程 = DirectCast(System.Windows.Forms.Control.FromHandle(New IntPtr(AddinGlobals.FormHandles(a.GetType().Name))), Form)
                    If 过程 IsNot Nothing Then
                        ' A live form already exists, so the new instance a is disposed and the
                        ' existing one is shown instead.
                        a.Dispose()
                    End If
                Catch ex As Exception
                End Try
            End If
            If 过程 Is Nothing Then
                过程 = a
                ' Reading Handle creates the window, so the handle recorded here belongs to a,
                ' which is now the registered instance.
                AddinGlobals.FormHandles(a.GetType().Name) = a.Handle.ToInt32()
            End If
            过程.Show()
            过程.WindowState = FormWindowState.Normal
            过程.Activate()
        Catch ex As Exception
        End Try
        ' Nothing comes back only if an exception is thrown before a form is chosen.
        Return 过程
    End Function

    Public Function FindInstalledFontName() As String
        Dim getAllSysFonts() As FontFamily
        ' The looked-up fallback name is returned unless the loop finds the preferred family
        ' installed under exactly that name.
        FindInstalledFontName = CStr(LookupString(5884))
        Try
            Using fontCollection As New System.Drawing.Text.InstalledFontCollection()
            getAllSysFonts = fontCollection.Families
            '获取系统所有的字体,返回值类型：System.Drawing.FontFamily[]
            Dim fi As Integer
            For fi = 0 To getAllSysFonts.Length - 1
                If getAllSysFonts(fi).Name = CStr(LookupString(30424)) Then
                    FindInstalledFontName = CStr(LookupString(30424))
                End If
            Next
            End Using
        Catch ex As Exception
        End Try
    End Function

End Module
End Namespace
