' Helpers on a shared module read a window's class name, save the task pane's visibility, dock
' position and size, grow a form to fit its controls, and split or rebuild file paths. The path
' helpers use separator characters fetched from string resources. The two event handlers read the
' pane through GetDefaultValue and GetTaskPane and save what they find through SetNamedValue or
' LogMessage. LogMessage writes into the INI configuration file. RefreshStatus does nothing while
' IsFirstRun is True.
Namespace App.Utilities
Partial Module AddInState


#Region "获取窗口类名"
    Private Function GetWindowClassName(ByVal hwnd As Integer) As String
        Dim faf As String, fa As Long
        ' GetClassName returns the count of characters copied into the 256-space buffer, so Left
        ' trims the padding; a failed call returns 0 and yields an empty string.
        faf = Space(256)
        fa = GetClassName(hwnd, faf, 256)
        Return Left(faf, fa)
    End Function

    Private Sub RefreshStatus(ByVal sender As Object, ByVal e As System.EventArgs)
        If IsFirstRun = True Then Exit Sub

        Globals.Ribbons.MainRibbon.DH.Checked = GetDefaultValue().Visible
        If Globals.Ribbons.MainRibbon.DH.Checked Then
            LogMessage(StringTable.GetText(540080), CStr(GetStringResource(14392)))
        Else
            SetNamedValue(GetStringResource(540080), "")
        End If

    End Sub

    Private Sub UpdateToolbarVisibility(ByVal sender As Object, ByVal e As System.EventArgs)

        SetNamedValue(GetStringResource(541822), CStr(GetDefaultValue().DockPosition))
        ' With the pane docked at the top or bottom, the height is the size that matters;
        ' otherwise the width is saved. The check against 10 skips saving a collapsed pane.
        If GetDefaultValue().DockPosition = Microsoft.Office.Core.MsoCTPDockPosition.msoCTPDockPositionBottom Or GetDefaultValue().DockPosition = Microsoft.Office.Core.MsoCTPDockPosition.msoCTPDockPositionTop Then
            If GetDefaultValue().Height > 10 Then
                LogMessage(StringTable.GetText(455138), CStr(GetTaskPane().Height))
            End If
        Else
            If GetTaskPane().Width > 10 Then
                SetNamedValue(GetStringResource(455138), CStr(GetTaskPane().Width))
            End If
        End If

    End Sub

#End Region

#Region "按控件调整窗体大小"
    Public Sub ArrangeControls(ByRef rb As Form)
        Dim jw As Integer, k As Integer, tw As Integer, th As Integer
        Dim Cwh As Control

        Try
            tw = 0
            th = 0
            ' k is half the width the form has beyond its minimum and serves as a border; jw is
            ' the extra height left after two borders. For width 316, minimum 300, height 339,
            ' minimum 300: k is 8 and jw is 23.
            k = CInt((rb.Width - rb.MinimumSize.Width) / 2)
            jw = rb.Height - rb.MinimumSize.Height - k * 2
            For Each Cwh In rb.Controls
                If Cwh.Visible Then
                    tw = Math.Max(tw, Cwh.Location.X + Cwh.Width)
                    th = Math.Max(th, Cwh.Location.Y + Cwh.Height)
                End If
            Next
            ' The form only grows here, and only when visible content reaches past the minimum
            ' size; it is never shrunk to fit.
            If rb.MinimumSize.Width < tw Then
                rb.Width = tw + (k + k) + k
            End If
            If rb.MinimumSize.Height < th Then
                rb.Height = th + (jw + k + k) + k
            End If
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub

#End Region

#Region "路由 "
    Public Function BuildDisplayText(ByVal a As String) As String
        BuildDisplayText = CStr(ReadIniValue(GetMissingValue(), StringTable.GetText(662094), a, ""))
    End Function

    Public Sub LogMessage(ByVal LX As String, ByVal 键 As String)
        WriteIniValue(AppPaths.ConfigFile, CStr(GetStringResource(662094)), LX, 键)


    End Sub

#End Region

#Region "更改扩展名"
    Public Function ChangeKZM(ByVal FileName As String, ByVal 转换后扩展名 As String) As String
        Try


            Dim str As String
            Dim v_后缀 As String
            Dim 路径 As Integer
            str = ""

            v_后缀 = 转换后扩展名
            ' A leading separator in the new extension is dropped so the result does not contain
            ' it twice.
            If Left(v_后缀, 1) = CStr(GetStringResource(11046)) Then
                v_后缀 = Right(v_后缀, Len(v_后缀) - 1)
            End If

            ' Scanning from the end finds the last separator. If there is none, or it is the first
            ' character, str stays empty and the whole name is kept before the new extension is
            ' appended.
            For 路径 = Len(FileName) To 1 Step -1
                If Mid(FileName, 路径, 1) = CStr(GetStringResource(11046)) Then
                    str = Left(FileName, 路径 - 1)
                    Exit For
                End If
            Next

            If str = "" Then
                str = FileName
            End If

            ChangeKZM = str & CStr(GetStringResource(11046)) & v_后缀
        Catch ex As Exception
            ChangeKZM = ""
            MsgBox(ex.Message, MsgBoxStyle.OkOnly)
        End Try


    End Function

#End Region

#Region "获取路径"

    Public Function GetDirectoryName(ByVal a As String) As String
        GetDirectoryName = ""

        Try
            Dim 当前文件名 As Integer
            ' An empty path, or one without the separator, returns an empty string. Otherwise the
            ' result keeps the trailing separator.
            If Len(a) = 0 Or InStr(a, StringTable.GetText(7786)) = 0 Then
                Exit Function
            End If
            For 当前文件名 = Len(a) To 1 Step -1

                If Mid(a, 当前文件名, 1) = StringTable.GetText(7786) Then
                    GetDirectoryName = Left(a, 当前文件名)
                    Exit For
                End If

            Next


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly)

        End Try

    End Function


#End Region

#Region "获取文件名"

    Public Function GetExtension(ByVal a As String, Optional ByVal b As Boolean = True) As String

        Dim kz As String, I As Integer, k As Integer

        kz = a
        ' Everything up to and including the last path separator is dropped first. Then, when b is
        ' True, k is 1 and the extension keeps its leading separator; when b is False, it is
        ' dropped. A name with no extension separator comes back whole.
        I = InStrRev(kz, CStr(GetStringResource(7786)))
        If I > 0 Then
            kz = Right(kz, Len(kz) - I)
        End If
        I = InStrRev(kz, StringTable.GetText(11046))
        k = CInt(IIf(b, 1, 0))
        If I > 0 Then
            kz = Right(kz, Len(kz) - I + k)
        End If
        Return kz
    End Function
    Public Function ResolveFolderPath(ByVal a As String, Optional ByVal b As Boolean = True) As String
        Dim l As String, s As Integer
        l = a

        Try
            If l = "" Then Return l
            ' Trimming happens only when the text holds the resource-7786 character. With b True,
            ' only the text after the last resource-10484 character is kept.
            If l.Contains(CStr(GetStringResource(7786))) Then
                l = Trim(l)
            End If
            If b = True Then
                If l.Contains(StringTable.GetText(10484)) Then
                    s = InStrRev(l, StringTable.GetText(10484))
                    l = Right(l, Len(l) - s)
                End If
            End If
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
        Return l
    End Function

#End Region

End Module
End Namespace
