' Helpers for an Excel add-in: it syncs a toolbar and task pane with stored settings, stores
' settings in the registry, sizes forms to their controls and cuts file names apart. The toolbar
' handlers and the other setting code read, write and create values under registry paths taken
' from GetString. The path helpers search strings from the end with Mid, Left, Right and InStrRev
' for separators also taken from GetString.
Imports Microsoft.Office.Core

Namespace ExcelExport
Partial Module ExcelExporter

    Private Sub HandleToolbarCheck(ByVal sender As Object, ByVal e As EventArgs)
        ' Nothing is synced or stored while IsFirstRun is set.
        If IsFirstRun Then
            Return
        End If

        CType(GetItemValue(GetDefaultSession()), EXCEL必备工具箱.GNQ).DH.Checked = GetTaskPane().Visible
        ' The setting is written when navigation is on and cleared through ApplyText when it is
        ' off.
        If CBool(GetDataHandle(AddInHost.AddInGlobals.GetAddIn().ShowNavigation)) Then
            WriteSetting(CStr(GetString(570344)), CStr(GetString(8834)))
        Else
            ApplyText(GetString(570344), "")
        End If
    End Sub

    Private Sub HandleToolbarDockChange(ByVal sender As Object, ByVal e As EventArgs)
        ApplyText(GetString(571726), CStr(GetActiveSheet().DockPosition))
        ' A top or bottom dock stores the height and a left or right dock stores the width; sizes
        ' of 10 or less are not stored.
        If GetTaskPane().DockPosition = MsoCTPDockPosition.msoCTPDockPositionBottom Or GetTaskPane().DockPosition = MsoCTPDockPosition.msoCTPDockPositionTop Then
            If GetTaskPane().Height > 10 Then
                WriteSetting(CStr(GetString(481428)), CStr(GetTaskPane().Height))
            End If
        ElseIf GetTaskPane().Width > 10 Then
            ApplyText(GetString(481428), CStr(GetActiveSheet().Width))
        End If
    End Sub

    Private Function GetClassName(ByVal hwnd As Integer) As String
        Dim className As String
        ' GetClassNameA fills a 256-character buffer and returns how many characters it copied, so
        ' Left cuts off the unused padding; a return of 0 gives an empty string.
        className = Space(256)
        Dim length As Long = GetClassNameA(hwnd, className, 256)
        Return Left(className, CInt(length))
    End Function

    Public Sub ArrangeFormControls(ByRef form As Form)
        Try
            Dim maxRight As Integer = 0
            Dim maxBottom As Integer = 0
            ' Border width is half the gap between outer and client width, e.g. Width 316 and
            ' ClientSize.Width 300 give 8; the caption height is the height gap left after both
            ' borders.
            Dim borderWidth As Integer = CInt((form.Width - form.ClientSize.Width) / 2.0)
            Dim captionHeight As Integer = form.Height - form.ClientSize.Height - borderWidth * 2
            For Each control As Control In form.Controls
                ' Only visible controls count toward the right and bottom edges the form must
                ' reach.
                If control.Visible Then
                    maxRight = Math.Max(maxRight, control.Location.X + control.Width)
                    maxBottom = Math.Max(maxBottom, control.Location.Y + control.Height)
                End If
            Next

            ' The form only grows, never shrinks, and only on the axis where the client area is
            ' too small.
            If form.ClientSize.Width < maxRight Then
                form.Width = maxRight + (borderWidth + borderWidth) + borderWidth
            End If

            If form.ClientSize.Height < maxBottom Then
                form.Height = maxBottom + (captionHeight + borderWidth + borderWidth) + borderWidth
            End If
        Catch ex As Exception
            AddinGlobals.RestoreExcelState()
        End Try
    End Sub

    Public Function ReadSetting(ByVal name As String) As String
        ' A missing value yields the "" default.
        Dim value As String = CStr(My.Computer.Registry.GetValue(CStr(GetString(692652)), name, ""))
        Return value
    End Function

    Public Sub WriteSetting(ByVal name As String, ByVal Value As String)
        My.Computer.Registry.SetValue(CStr(GetString(692652)), name, Value)
    End Sub

    Public Function SettingExists(ByVal name As String) As Boolean
        Dim exists As Boolean
        Try
            ' Passing Nothing as the default lets a missing value be told apart from an empty one;
            ' any exception also gives False.
            If My.Computer.Registry.GetValue(CStr(GetString(692652)), name, Nothing) IsNot Nothing Then
                exists = True
            End If
        Catch ex As Exception
        End Try
        Return exists
    End Function

    Public Function CreateSetting(ByVal name As String) As Boolean
        Dim created As Boolean
        Try
            ' OpenSubKey returns Nothing for a missing parent key, so CreateSubKey then throws and
            ' the result stays False; CreateSubKey opens a key that already exists.
            Using parentKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey(CStr(GetString(4274)), True)
                Using subKey As Microsoft.Win32.RegistryKey = parentKey.CreateSubKey(name)
                End Using
            End Using
            created = True
        Catch ex As Exception
        End Try
        Return created
    End Function

    Public Function ChangeKZM(ByVal FileName As String, ByVal 转换后扩展名 As String) As String
        Try
            Dim text As String = ""
            Dim text2 As String = 转换后扩展名
            ' One leading separator is dropped from the new extension so the result never holds
            ' two in a row.
            If Left(text2, 1) = CStr(GetString(15468)) Then
                text2 = Right(text2, Len(text2) - 1)
            End If

            For num As Integer = Len(FileName) To 1 Step -1
                If Mid(FileName, num, 1) = CStr(GetString(15468)) Then
                    text = Left(FileName, num - 1)
                    Exit For
                End If
            Next

            ' With no separator, or one only at position 1, the whole name is kept and the
            ' extension is appended.
            If text = "" Then
                text = FileName
            End If

            ' E.g. a separator at position 5 of an 8-character name keeps the first 4 characters,
            ' then adds the separator and the extension.
            Return text & CStr(GetString(15468)) & text2
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, Nothing)
            Return ""
        End Try
    End Function

    Public Function TrimTrailingSlash(ByVal path As String) As String
        Dim result As String = ""
        Try
            ' Empty input or a path without the separator returns "".
            If Len(path) = 0 Or InStr(path, CStr(GetString(6482))) = 0 Then
                Return result
            End If

            For position As Integer = Len(path) To 1 Step -1
                If Mid(path, position, 1) = CStr(GetString(6482)) Then
                    ' The result keeps the last separator itself.
                    result = Left(path, position)
                    Exit For
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, Nothing)
        End Try
        Return result
    End Function

    Public Function CollapseSpacing(ByVal path As String, Optional ByVal includeDot As Boolean = True) As String
        Dim result As String = path
        ' Only the part after the last path separator is kept.
        Dim position As Integer = InStrRev(result, CStr(GetString(6482)))
        If position > 0 Then
            result = Right(result, Len(result) - position)
        End If

        position = InStrRev(result, CStr(GetString(15468)))
        Dim offset As Integer = CInt(IIf(includeDot, 1, 0))
        If position > 0 Then
            ' E.g. a 5-character segment with the separator at 3 keeps Right of 3 characters,
            ' separator included, when includeDot is True, and 2 without it.
            result = Right(result, Len(result) - position + offset)
        End If

        Return result
    End Function
End Module
End Namespace
