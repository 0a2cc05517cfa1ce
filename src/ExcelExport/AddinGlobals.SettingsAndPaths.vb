' Helper routines for the Excel export add-in. They look up a window's class name, enlarge a form
' to fit its visible controls, and read, write, test and delete registry values. They also
' manipulate file names and paths split on "/", and test whether a vertical run of worksheet cells
' holds one repeated value. The routines share no state, except that ReadSetting, SaveSetting and
' SettingExists use the same registry key path, taken from resource string 701586. Each routine
' handles its own failures: some return a default, some show a message box, and LayoutFormControls
' calls ReportError.
Namespace ExcelExport
Partial Module AddinGlobals

    Private Function GetWindowClassName(a As Integer) As String

        Dim Name As String
        Dim Length As Long

        ' GetClassName writes into this 256-character buffer and returns the number of characters
        ' copied, so Left trims the padding; a zero return gives an empty string.
        Name = Space(256)
        Length = GetClassName(a, Name, 256)
        GetWindowClassName = Left(Name, CInt(Length))

    End Function

#Region "窗体自适应大小"
    Public Sub LayoutFormControls(ByRef F As Form)
        Try
            Dim maxRight As Integer = 0
            Dim maxBottom As Integer = 0
            Dim border As Integer
            Dim titleHeight As Integer
            Dim lc As Control

            ' Half the difference between outer and client width is taken as one frame border;
            ' e.g. Width 316 and client width 300 give border 8.
            border = CInt((F.Width - F.ClientSize.Width) / 2)
            ' The remaining height difference after two borders is the title bar; e.g. Height 339
            ' and client height 300 give 339-300-16 = 23.
            titleHeight = F.Height - F.ClientSize.Height - border * 2

            For Each lc In F.Controls
                If lc.Visible Then
                    maxRight = Math.Max(maxRight, lc.Location.X + lc.Width)
                    maxBottom = Math.Max(maxBottom, lc.Location.Y + lc.Height)
                End If
            Next

            ' The form only ever grows. With border 8 and the rightmost control edge at 400, Width
            ' becomes 424, which is the frame plus one border of margin.
            If F.ClientSize.Width < maxRight Then
                F.Width = maxRight + (border + border) + border
            End If
            If F.ClientSize.Height < maxBottom Then
                F.Height = maxBottom + (titleHeight + border + border) + border
            End If

        Catch ex As Exception
            ReportError()

        End Try

    End Sub
#End Region

#Region "注册表操作"

    Public Function ReadSetting(ByVal a As String) As String
        ' The third argument makes a missing value come back as an empty string.
        Return CStr(My.Computer.Registry.GetValue(ResourceStrings.StringTable.GetString(701586), a, ""))
    End Function

    Public Sub SaveSetting(ByVal a As String, ByVal b As String)
        My.Computer.Registry.SetValue(GetResourceString(701586), a, b)
    End Sub

    Public Function SettingExists(ByVal a As String) As Boolean
        Try
            ' Returns True only when the value is present; any exception leaves the default False.
            If My.Computer.Registry.GetValue(GetResourceString(701586), a, Nothing) IsNot Nothing Then
                SettingExists = True
            End If
        Catch ex As Exception
        End Try
    End Function

    Public Function TrySaveValue(ByVal a As String) As Boolean
        Try
            ' The subkey is opened writable under HKEY_CURRENT_USER. If the subkey is missing or
            ' the delete fails, the exception makes the function return False.
            Using key As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey(ResourceStrings.StringTable.GetString(5168), True)
                key.DeleteValue(a)
            End Using
            TrySaveValue = True
        Catch ex As Exception
        End Try
    End Function

#End Region

#Region "文件名与路径"

    Public Function ChangeKZM(ByVal FileName As String, ByVal 转换后扩展名 As String) As String    '文件改后缀名
        Dim extension As Integer
        Try
            Dim newExtension As String
            Dim extensionstring As String
            extensionstring = ""
            newExtension = 转换后扩展名
            ' A leading dot is dropped so that both "xls" and ".xls" produce a single dot.
            If Left(newExtension, 1) = "." Then
                newExtension = Right(newExtension, Len(newExtension) - 1)
            End If
            ' The scan runs backward, so only the last extension is replaced; e.g. "a.b.txt" with
            ' "xls" gives "a.b.xls".
            For extension = Len(FileName) To 1 Step -1
                If Mid(FileName, extension, 1) = "." Then
                    extensionstring = Left(FileName, extension - 1)
                    Exit For
                End If
            Next extension
            ' Covers a name with no dot, and one whose only dot is its first character.
            If extensionstring = "" Then
                extensionstring = FileName
            End If
            ChangeKZM = extensionstring & "." & newExtension
            Exit Function
        Catch ex As Exception
            ChangeKZM = ""
            MsgBox(ex.Message)
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Returns everything up to and including the last "/", e.g. "x/y/z.txt" gives "x/y/"; an empty
    ''' or slash-free input gives "".
    ''' </summary>
    Function GetParentPath(ByVal a As String) As String
        Dim i As Integer
        GetParentPath = ""
        Try
            If Len(a) = 0 Or InStr(a, "/") = 0 Then
                Exit Function
            Else
                i = Len(a)
                Do While i >= 1
                    If Mid(a, i, 1) = "/" Then
                        GetParentPath = Left(a, i)
                        Exit Do
                    Else
                        i = i - 1
                    End If
                Loop
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Function
        End Try
    End Function

#End Region

#Region "改名、取文件名、取列数等数值"

    Public Function GetExtension(ByVal a As String, Optional ByVal bo As Boolean = True) As String
        Dim b As Integer
        Dim c As Integer

        GetExtension = a

        ' The part through the last "/" is removed first, so dots in folder names are ignored.
        c = InStrRev(GetExtension, "/")

        If c > 0 Then
            GetExtension = Right(GetExtension, Len(GetExtension) - c)
        End If

        c = InStrRev(GetExtension, ".")
        ' When bo is True, b adds one character so the dot is kept; e.g. "dir/a.tar.gz" gives
        ' ".gz", and with bo False it gives "gz".
        b = CInt(IIf(bo, 1, 0))

        If c > 0 Then
            GetExtension = Right(GetExtension, Len(GetExtension) - c + b)
        Else
            GetExtension = ""
        End If

    End Function

    Private Function ReadRangeText(ByRef a As Microsoft.Office.Interop.Excel.Worksheet, ByVal b As Integer, ByVal e As Integer, ByVal g As Integer) As String
        Dim result As String = ""
        Dim same As Boolean
        Dim first As Object
        Dim values As Object(,)
        Dim i As Integer
        Try
            ' Runs of fewer than two cells return "" before the worksheet is read.
            If g <= 1 Then
                Return ""
            End If
            ' Reads g cells down column b from row e as one 1-based two-dimensional array.
            values = CType(a.Range(a.Cells(e, b), a.Cells(e + g - 1, b)).Value, Object(,))
            first = values(1, 1)
            same = True
            ' Each cell must match the first one both as text and as a value. The first mismatch
            ' stops the loop.
            For i = 2 To g
                If CStr(values(i, 1)) <> CStr(first) Then
                    same = False
                    Exit For
                ElseIf values(i, 1) <> first Then
                    same = False
                    Exit For
                End If
            Next
            If same Then
                ' Resource string 702846 is returned only when every cell matched; otherwise, or
                ' after an exception, the result stays "".
                result = ResourceStrings.StringTable.GetString(702846)
            End If
        Catch ex As Exception
        End Try
        Return result
    End Function

#End Region

End Module
End Namespace
