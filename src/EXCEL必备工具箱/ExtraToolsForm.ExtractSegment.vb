Namespace EXCEL必备工具箱
Partial Class ExtraToolsForm
    Inherits System.Windows.Forms.Form

    Public WithEvents XT_help As Button
    Public WithEvents XjButton As Button
    Public WithEvents XT_Exit As Button

    Private Sub DrawTabItem(sender As Object, e As DrawItemEventArgs)
        ExcelExport.AddinGlobals.DrawTabHeader(Me, TabControl1, e)
    End Sub

    Private Sub CloseButtonClick(sender As Object, e As EventArgs)
        ' Dispose closes the window and releases its controls, so this instance cannot be shown
        ' again afterwards.
        Me.Dispose()
    End Sub

    Private Sub UpdateGroupState(sender As Object, e As EventArgs)
        ' Checking either R12 or R13 disables the whole GroupBox2; it is re-enabled only when both
        ' are cleared.
        If Group1Radio2.Checked Or Group1Radio3.Checked Then
            GroupBox2.Enabled = False
        Else
            GroupBox2.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Returns a number as text. Modes other than 1 to 3 fall through and return "0".
    ''' </summary>
    Private Function ExtractSegment(text As String, mode As Integer, position As Integer) As String
        Dim firstChar As String = ""
        Dim result As Integer = 0
        Dim count As Integer = Len(text) - Len(Replace(text, "", ""))
        If mode = 1 Then
            firstChar = Mid(text, 1, 1)
            If InStr("", firstChar) > 0 Then
                result = 1
            End If
            If InStr("", firstChar) > 0 Then
                result = 1
            End If
            If InStr("", firstChar) > 0 Then
                result = 1
            End If
            ' For a leading digit, position 1 yields count + 2 and position 2 yields count + 1.
            ' Any other position keeps the earlier value.
            If IsNumeric(firstChar) Then
                If position = 1 Then
                    result = count + 2
                End If
                If position = 2 Then
                    result = count + 1
                End If
            End If
        End If
        If mode = 2 Then
            result = count + 1
        End If
        If mode = 3 Then
            result = count
        End If
        ' This runs after every mode, so a match here forces "-1" whatever the mode produced.
        If Strings.Left(text, 2) = "" OrElse Strings.Left(text, 2) = "" OrElse Strings.Right(text, 2) = "" OrElse Strings.Right(text, 2) = "" Then
            result = -1
        End If
        Return CStr(result)
    End Function

    Private Function SplitAndReplace(text As String, prefix As String) As String
        Dim result As String
        If text = "" Then
            result = ""
        Else
            ' The prefix is trimmed once, so every item gets the same prefix. The items themselves
            ' are not trimmed.
            prefix = Trim(prefix)
            Dim items As String() = text.Split(","c)
            Dim last As Integer = items.Length - 1
            For index As Integer = 0 To last
                ' Empty items, such as those from ",," or a trailing comma, stay empty and get no
                ' prefix.
                If items(index) <> "" Then
                    If InStr(items(index), "") = 0 Then
                        items(index) = prefix & items(index)
                    Else
                        items(index) = prefix & Replace(items(index), "", "" & prefix)
                    End If
                End If
            Next
            result = "" & Join(items, "") & ""
        End If
        Return result
    End Function

    Private Sub RunToolPanel(sender As Object, e As EventArgs)
        ExcelExport.AddinGlobals.ShowHelp(Me)
    End Sub

    Private Sub CancelButtonClick(sender As Object, e As EventArgs)
        Me.Dispose()
    End Sub

    Private Sub LaunchTool(sender As Object, e As EventArgs)
        ExcelExport.AddinGlobals.ShowHelp(Me)
    End Sub
End Class
End Namespace
