' Text and macro helpers for the Excel add-in. One keeps only the characters whose codes appear in
' an allowed list, one runs a regular-expression replacement, one opens a macro workbook if needed
' and runs a macro in it, and one shows a message box while the visible forms are hidden. The
' first three catch any exception and return whatever result they had built so far.
Imports System.Text.RegularExpressions

Namespace ExcelHelpers
Partial Module RangeHelpers

    '只保留字符编码在允许范围内的字符
    Public Function KeepAllowedCharacters(a As String) As String
        Dim jhstring As String
        Dim JHOutPath As String = ""
        Dim jhChar As String
        Dim jhFound As Boolean
        Dim jhCode As UInteger
        Dim jhSecondPart As UInteger, jhThreePart As UInteger
        Dim jhXX() As String
        Dim JHi As Integer, JHjj As Integer

        ' Nothing returns an empty string, and an empty input skips the loop.
        If a Is Nothing Then Return ""
        Try
            jhstring = ChrW(64996)

            For JHjj = 0 To a.Length - 1
                jhChar = CStr(a(JHjj))
                jhFound = False
                jhCode = CUInt(AscW(jhChar))
                ' Each comma-separated item is either an inclusive range, split on '-', or a
                ' single code compared through Val, so item "32" keeps a space and a non-numeric
                ' item matches only code 0.
                jhXX = jhstring.Split(","c)

                For JHi = 0 To jhXX.Length - 1
                    If InStr(jhXX(JHi), ChrW(24380), CompareMethod.Binary) > 0 Then
                        jhSecondPart = CUInt("" & jhXX(JHi).Split("-"c)(0))
                        jhThreePart = CUInt("" & jhXX(JHi).Split("-"c)(1))
                        If jhCode >= jhSecondPart AndAlso jhCode <= jhThreePart Then
                            jhFound = True
                            Exit For
                        End If
                    ElseIf jhCode = Val("" & jhXX(JHi)) Then
                        jhFound = True
                        Exit For
                    End If
                Next

                ' Kept characters stay in their original order.
                If jhFound Then
                    JHOutPath &= jhChar
                End If
            Next

        Catch ex As Exception
            ' On failure the Excel state is restored and the characters kept so far are returned.
            ExcelHost.AddinGlobals.RestoreExcelState()
        End Try
        Return JHOutPath
    End Function

    '按模式替换文本中的内容
    Public Function SubstituteTemplateText(a As String, b As String, e As String) As String
        Dim jhJH As String = ""
        Dim JHXX As String
        Try
            ' The trimmed pattern is used as a .NET regular expression, so e may refer to groups
            ' such as $1.
            JHXX = Trim(b)
            JHXX = Replace(Replace(JHXX, "", ""), "", ChrW(16746))

            ' An invalid pattern or a Nothing input throws, and the function then returns an empty
            ' string rather than a.
            jhJH = Regex.Replace(a, JHXX, e)
        Catch ex As Exception
        End Try
        Return jhJH
    End Function

    ''' <summary>
    ''' Returns True only when the macro call completes; a disabled state, a missing file, a load
    ''' timeout or any exception leave it False.
    ''' </summary>
    Public Function RunTimedMacro() As Boolean
        Dim s1 As String, s2 As String
        Dim m0 As Date

        Try
            If ExcelHost.ApplicationState.IsEnabled Then
                s1 = ExcelHost.ApplicationState.GetNamedValue(ChrW(31196))
                If Right(s1, 1) <> ChrW(382) Then
                    s1 = s1 & ChrW(382)
                End If
                s2 = s1 & ""

                If Not IsMacroWorkbookLoaded() Then
                    If IO.File.Exists(s2) Then
                        ' The workbook is opened read-only, and the flag records that this code
                        ' opened it.
                        ExcelHost.ApplicationState.ExcelApp.Workbooks.Open(s2, , True)
                        ExcelHost.ApplicationState.MacroWorkbookOpened = True
                        m0 = Now
                        ' Polls for up to 10 seconds; if the workbook never registers, the run
                        ' below is skipped.
                        Do Until IsMacroWorkbookLoaded()
                            If (Now - m0).TotalSeconds >= 10 Then Exit Do
                        Loop
                    End If
                End If

                If IsMacroWorkbookLoaded() Then
                    ExcelHost.ApplicationState.ExcelApp.Run("")
                    RunTimedMacro = True
                End If
            End If
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Hides every visible open form, returns the MsgBox result, and then shows only the forms it
    ''' hid again.
    ''' </summary>
    Public Function ShowMessageCloseForms(a As Object, Optional b As MsgBoxStyle = MsgBoxStyle.OkOnly, Optional e As Object = Nothing) As MsgBoxResult
        Dim JHXX As List(Of Form)
        JHXX = New List(Of Form)
        Try
            For Each jhjhform As Form In Application.OpenForms
                If jhjhform.Visible = True Then
                    jhjhform.Visible = False
                    JHXX.Add(jhjhform)
                End If
            Next

            ShowMessageCloseForms = MsgBox(a, b, e)
        Finally
            ' This runs even if MsgBox throws, and a form that fails to show does not stop the
            ' others.
            For Each JHFd As Form In JHXX
                Try
                    If JHFd.Visible = True Then
                    Else
                        JHFd.Visible = True
                    End If
                Catch ex As Exception
                End Try
            Next
        End Try
    End Function
End Module
End Namespace
