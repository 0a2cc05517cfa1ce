Imports Microsoft.Office.Interop

Namespace EXCEL必备工具箱
Partial Public Class TextExtractForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keeps (IsQZF True) or removes the characters matching the pattern for LX, and puts JGF
    ''' between runs. A Nothing value or the type excluded here returns "".
    ''' </summary>
    Public Function 字符处理(R As Excel.Range, LX As String, IsQZF As Boolean, JGF As String, strSTSZ As String) As String
        Dim cellText As String = ""
        Dim result As String = ""
        Dim ch As String = ""
        Dim pattern As String = ""
        Dim prevMatch As Boolean = False
        Dim isMatch As Boolean
        Dim i As Integer

        If IsNothing(R.Value) Or TypeName(R.Value) = StringResources.StringResources.GetString(92380) Then
            Return result
        End If
        cellText = CStr(R.Value)

        Select Case LX
            Case CStr(GetLookupItem(70350))
                pattern = CStr(GetLookupItem(416914))
            Case CStr(GetLookupItem(441468))
                pattern = CStr(GetLookupItem(447298))
            Case StringResources.StringResources.GetString(441438)
                pattern = StringResources.StringResources.GetString(447318)
            Case CStr(GetLookupItem(447276))
                pattern = StringResources.StringResources.GetString(447344)
            Case StringResources.StringResources.GetString(447290)
                pattern = StringResources.StringResources.GetString(447364)
            Case CStr(GetLookupItem(51948))
                pattern = StringResources.StringResources.GetString(447378) & strSTSZ & StringResources.StringResources.GetString(21486)
        End Select

        For i = 1 To Len(cellText)
            isMatch = False
            ch = Mid(cellText, i, 1)
            If ch Like pattern Then
                isMatch = True
            End If

            ' For this type, the two characters checked here count as a match only when the next
            ' character matches pattern 447364. When one is the last character, it never counts.
            If LX = CStr(GetLookupItem(51948)) And (ch = StringResources.StringResources.GetString(24518) Or ch = CStr(GetLookupItem(16858))) Then
                If i = 1 Then
                    If Len(cellText) = 1 Then
                        isMatch = False
                    ElseIf Mid(cellText, 2, 1) Like StringResources.StringResources.GetString(447364) Then
                        isMatch = True
                    Else
                        isMatch = False
                    End If
                ElseIf i = Len(cellText) Then
                    isMatch = False
                ElseIf Mid(cellText, i + 1, 1) Like StringResources.StringResources.GetString(447364) Then
                    isMatch = True
                Else
                    isMatch = False
                End If
            End If

            ' Seeding prevMatch from the first character means no separator comes before the first
            ' run.
            If i = 1 Then
                prevMatch = isMatch
            End If

            If IsQZF Then
                If isMatch Then
                    result = result & ch
                End If
                ' In keep mode, JGF closes each kept run as soon as a non-matching character
                ' follows it.
                If i > 1 AndAlso Not isMatch AndAlso prevMatch Then
                    result = result & JGF
                End If
            Else
                If Not isMatch Then
                    result = result & ch
                End If
                ' In remove mode, JGF is added where a removed run starts, except at position 1.
                If i > 1 AndAlso isMatch AndAlso Not prevMatch Then
                    result = result & JGF
                End If
            End If

            prevMatch = isMatch
        Next

        ' This drops the trailing separator. A result no longer than JGF is left as is.
        If Len(JGF) > 0 AndAlso Len(result) > Len(JGF) Then
            If Strings.Right(result, Len(JGF)) = JGF Then
                result = Strings.Left(result, Len(result) - Len(JGF))
            End If
        End If

        ' Long numbers and numbers with the 21820 leading character get the 21076 prefix, so Excel
        ' keeps them as text.
        If TypeName(result) = CStr(GetLookupItem(10292)) AndAlso IsNumeric(result) Then
            If Len(result) > 11 AndAlso Not result.Contains(StringResources.StringResources.GetString(16858)) Then
                result = CStr(GetLookupItem(21076)) & result
            ElseIf Mid(result, 1, 1) = CStr(GetLookupItem(21820)) Then
                result = CStr(GetLookupItem(21076)) & result
            End If
        End If

        Return result
    End Function

    ''' <summary>
    ''' Errors that escape the tab action are shown in a message, and the form then stays open
    ''' even if chk_closeForm is checked. The tab routines catch their own errors.
    ''' </summary>
    Private Sub ApplyColorScheme(sender As Object, e As EventArgs)
        Try
            Select Case TabControl1.SelectedTab.Name
                Case Tab常规.Name
                    常规()
                Case Tab类别.Name
                    类别()
                Case Tab定界符.Name
                    定界符()
                Case Tab多次定界符.Name
                    多次定界符()
                Case Tab多种定界符.Name
                    多种定界符()
                Case Tab正则.Name
                    正则()
                Case Tab字体颜色.Name
                    字体颜色()
            End Select
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            Exit Sub
        End Try

        Try
            If chk_closeForm.Checked Then
                Me.Close()
            End If
        Catch ex As Exception
        End Try
    End Sub
End Class
End Namespace
