Imports System.Security.AccessControl
Imports OFFICE = Microsoft.Office.Interop

Namespace EXCEL必备工具箱
Partial Public Class BatchRenameForm
    Inherits Form

    ''' <summary>
    ''' Edits the caller's list in place. Folders whose access rules are protected, or whose
    ''' security cannot be read, are removed first. Then names are filtered by the entered text. An
    ''' empty text box exits after the security pass, leaving the list only partly filtered.
    ''' </summary>
    Private Sub CleanFileList(ByRef ML As List(Of String))
        Dim gc As String = ""
        Try
            If ML.Count = 0 Then Exit Sub

            Dim ds As New DirectorySecurity()

            ' Walks backwards so RemoveAt does not shift indexes still to be visited.
            For s As Integer = ML.Count - 1 To 0 Step -1
                Try
                    ds = New DirectorySecurity(ML(s), AccessControlSections.Access)
                    If ds.AreAccessRulesProtected Then
                        ML.RemoveAt(s)
                    End If
                Catch ex As Exception
                    ML.RemoveAt(s)
                End Try
            Next

            If ML.Count = 0 Then Exit Sub

            If SuffixCheck.Checked Then
                gc = SuffixTextBox.Text
                If gc = "" Then
                    MsgBox("STR_594528", MsgBoxStyle.Information, "友情提示")
                    SuffixTextBox.Focus()
                    Exit Sub
                End If

                For m As Integer = ML.Count - 1 To 0 Step -1
                    ' Only the last path segment is matched, so text in parent folder names does
                    ' not count.
                    If InStr(GetShortMLname(ML(m)), gc) = 0 Then
                        ML.RemoveAt(m)
                    End If
                Next
            End If

            ' Runs after the keep filter, so with both boxes checked a name must contain the first
            ' text and not the second.
            If PrefixCheck.Checked Then
                gc = PrefixTextBox.Text
                If gc = "" Then
                    MsgBox("STR_594554", MsgBoxStyle.Information, "友情提示")
                    PrefixTextBox.Focus()
                    Exit Sub
                End If

                For n As Integer = ML.Count - 1 To 0 Step -1
                    If InStr(GetShortMLname(ML(n)), gc) > 0 Then
                        ML.RemoveAt(n)
                    End If
                Next
            End If
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

    ''' <summary>
    ''' "C:\a\b" gives "b", a path without a backslash comes back whole, and a trailing backslash
    ''' gives "".
    ''' </summary>
    Public Function GetShortMLname(ML As String) As String

10:        Dim i As Integer

20:        i = InStrRev(ML, "\")
30:        Select Case i
          Case Is <= 0
40:            GetShortMLname = ML

50:        Case Else
60:            GetShortMLname = Strings.Right(ML, Len(ML) - i)

70:        End Select

    End Function

    Private Sub ChooseExcelRange(ByVal j As Object, ByVal Cancel As EventArgs)
        Dim rng As OFFICE.Excel.Range
        Try
            Dim ers As Object = Nothing

            rng = Nothing

            Me.Hide()

            ExcelExport.AddinGlobals.ExcelApp.ScreenUpdating = True

            ' Type 8 asks Excel for a cell reference. Cancel returns a non-range value, which the
            ' type check skips.
            ers = ExcelExport.AddinGlobals.ExcelApp.InputBox("小于2行", "友情提示", CellTextBox.Text, , , , , 8)

            If TypeName(ers) = "STR_8906" Then
                rng = CType(ers, OFFICE.Excel.Range)

                ' Only the first area of a multi-area selection is used.
                rng = rng.Areas(1)

                If rng.Columns.Count < 2 Then
                    MsgBox("小于2行", MsgBoxStyle.Information, "友情提示")
                    Me.Show()
                    Exit Sub
                End If

                _worksheet = CType(rng.Parent, OFFICE.Excel.Worksheet)

                CellTextBox.Text = rng.Address(False, False)
            End If

            ' Briefly topmost so the form comes back in front of Excel.
            Me.TopMost = True
            Me.Show()
            Me.TopMost = False
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub HandleBeforeOptionChanged(ByVal j As Object, ByVal Cancel As EventArgs)
        If Loading = False Then
            ZJbefore.Checked = True
        End If
    End Sub

    Private Sub HandleAfterOptionChanged(ByVal j As Object, ByVal Cancel As EventArgs)
        If Loading = False Then
            ZJafter.Checked = True
        End If
    End Sub

    Private Sub HandleWjjBeforeChanged(ByVal j As Object, ByVal Cancel As EventArgs)
        If Loading = False Then
            WJJbefore.Checked = True
        End If
    End Sub

    Private Sub HandleWjjAfterChanged(ByVal j As Object, ByVal Cancel As EventArgs)
        If Loading = False Then
            WJJafter.Checked = True
        End If
    End Sub

End Class
End Namespace
