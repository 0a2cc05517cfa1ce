Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Imports ExcelExport
Namespace EXCEL必备工具箱
Partial Public Class BatchCellToolsForm
    Inherits System.Windows.Forms.Form

    Private Sub ShowCountResult(sender As Object, e As EventArgs)
        ' 17 is the Ctrl virtual-key code, and a negative state means it is held down. A
        ' Ctrl-click opens help for the clicked button instead of running it.
        If AddinGlobals.GetKeyState(17) < 0 Then
            Dim s As New HelpForm
            s.Tag = sender.Name
            s.Show()
            Exit Sub
        End If
        Try

            Dim f As New DeleteBlankLinesForm
            ' The follow-up form reads the clicked button's name from Tag, so the options below
            ' are copied before it is shown.
            f.Tag = sender.Name
            GetFormatOptionOneAlt(f).Checked = GetFormatOptionOne(Me).Checked
            GetFormatOptionTwoAlt(f).Checked = GetFormatOptionTwo(Me).Checked
            f.FW3.Checked = GetFormatOptionThree(Me).Checked
            f.chk_PLnotClosing.Checked = chk_PLnotClosing.Checked
            Me.Hide()
            f.Instance(Me)

            Validation.ExcelHelper.RestoreFormState(f)
        Catch ex As Exception
            AddinGlobals.RestoreExcelState()
        End Try
    End Sub

    '字符统计
    Private Sub CountSheetCharacters(sender As Object, e As EventArgs)
        If AddinGlobals.GetKeyState(17) < 0 Then
            Dim s As New HelpForm
            s.Tag = sender.Name
            s.Show()
            Exit Sub
        End If
        Try
            Dim r As Excel.Worksheet = CType(AddinGlobals.ExcelApp.ActiveSheet, Excel.Worksheet)
            Dim x As Excel.Application = AddinGlobals.ExcelApp
            Dim rg As Excel.Range
            ' The counters start at zero and accumulate across every cell visited before the
            ' message box.
            Dim l As Integer, c As Integer, n As Integer, k As Integer
            If GetFormatOptionOne(Me).Checked Then
                ' Intersecting with UsedRange keeps a whole-column selection from visiting empty
                ' cells. A selection outside the used range yields Nothing, and the method exits
                ' with no message.
                Dim ss As Excel.Range = x.Intersect(CType(x.Selection, Excel.Range), r.UsedRange)
                If ss Is Nothing Then Exit Sub
                For Each rg In ss
                    字符统计(rg, l, c, n, k)
                Next
                rg = Nothing
            End If
            If GetFormatOptionTwo(Me).Checked Then
                For Each rg In r.UsedRange
                    字符统计(rg, l, c, n, k)
                Next
            End If
            If GetFormatOptionThree(Me).Checked Then
                For Each r In x.ActiveWorkbook.Worksheets
                    For Each rg In r.UsedRange
                        字符统计(rg, l, c, n, k)
                    Next
                Next
            End If
            x = Nothing
            ' Symbols are whatever the three patterns did not match. For example, 10 characters
            ' with 7 matched gives 3 symbols.
            MsgBox("字符数:" & l &
                   vbCrLf & "字母:" & c &
                   vbCrLf & "数字:" & n &
                   vbCrLf &
                   vbCrLf & "汉字:" & k &
                   vbCrLf & "符号:" & l - n - k - c & ResourceStrings.StringTable.GetString(174206), vbInformation, "提示")
            If GetNotClosingCheckBox(Me).Checked Then
                Me.Activate()
            Else
                Me.Close()
            End If
        Catch ex As Exception
            AddinGlobals.RestoreExcelState()
        End Try

    End Sub

    ''' <summary>
    ''' Counters are filled by position, not by name: the first pattern increments the second
    ''' argument, and so on.
    ''' </summary>
    Public Sub 字符统计(ByRef R As Excel.Range, ByRef J As Integer, ByRef ChineseChar As Integer, ByRef Alphabetic As Integer, ByRef Number As Integer)
        Dim s As String = Convert.ToString(R.Value)
        If InStr("𝒶", s) > 0 Then Exit Sub
        s = CStr(R.Value)
        ' Len counts UTF-16 code units, so a character stored as a surrogate pair adds two.
        J += Len(s)
        Dim ss As Integer = Len(s)
        For i As Integer = 1 To ss
            Dim ch As String = Mid(s, i, 1)
            If ch Like CStr(GetResourceString(416914)) Then
                ChineseChar += 1
            ElseIf ch Like CStr(GetResourceString(447298)) Then
                Alphabetic += 1
            ElseIf ch Like CStr(GetResourceString(447364)) Then
                Number += 1
            End If
        Next
    End Sub
End Class
End Namespace
