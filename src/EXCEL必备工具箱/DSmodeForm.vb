' A settings dialog that restores stored options into its controls when it opens and writes them
' back when confirmed. On load, the first mode button is chosen when a stored value is empty and
' the second otherwise; a style number from 1 to 4 and a scale are also restored, and then
' isLoading is cleared. On confirm, the mode is always saved, while the first mode also saves the
' scale, style number and style text after checking any custom template.
Imports ExcelExport

Namespace EXCEL必备工具箱
Public Class DSmodeForm
    ''' <summary>
    ''' Stays True until loading ends, so the change handlers ignore the changes made while
    ''' restoring settings; if loading throws, it stays True and those handlers stay inert.
    ''' </summary>
    Private isLoading As Boolean = True

    Private Sub DSmodeForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.Owner = AddinGlobals.GetOwnerForm(Me)

            If AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(2342)) <> "" Then
                RadioButton2.Checked = True
            Else
                RadioButton1.Checked = True
            End If

            ' The change handler is still muted by isLoading here, so the group's enabled state is
            ' set directly.
            GroupBox2.Enabled = RadioButton1.Checked

            ' Val gives 0 for an empty or non-numeric setting, which checks no style button and
            ' leaves the designer default; a stored "3" checks FS3 and restores the saved template
            ' text.
            Dim styleMode As Integer = CInt(Val(AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(2370))))
            If styleMode = 1 Then
                FS1.Checked = True
            End If
            If styleMode = 2 Then
                FS2.Checked = True
            End If
            If styleMode = 4 Then
                FS4.Checked = True
            End If
            If styleMode = 3 Then
                FS3.Checked = True
                TextBox1.Text = AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(2394))
            End If

            Dim scale As Integer = CInt(Val(AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(2414))))
            ' A value outside 10 to 500, including 0 from a missing setting, leaves the control at
            ' its current value.
            If scale >= 10 AndAlso scale <= 500 Then
                nSFBL.Value = scale
            End If

            isLoading = False
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Dispose()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Tag = ResourceStrings.StringTable.GetString(2442)
        AddinGlobals.ShowHelp(Me)
    End Sub

    '确定按钮
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim styleValue As String
        Dim styleMode As Integer
        Dim hasError As Boolean
        Dim template As String

        Try
            ' The first mode stores an empty string, which the load handler reads back as
            ' RadioButton1; the second mode stores a fixed non-empty string and saves nothing else
            ' before closing.
            AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(2342), CStr(IIf(RadioButton1.Checked, "", ResourceStrings.StringTable.GetString(2462))))

            If RadioButton1.Checked Then
                styleValue = ""
                styleMode = 0
                hasError = False

                ' The scale is saved before validation, so it persists even when the template
                ' check fails and the dialog stays open.
                Dim scale As Integer = CInt(nSFBL.Value)
                AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(2414), CStr(scale))

                If FS3.Checked Then
                    template = TextBox1.Text
                    If template = "" Then
                        hasError = True
                        MsgBox(ResourceStrings.StringTable.GetString(2468), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    End If
                    ' The template must contain at least one of two marker strings; an empty
                    ' template fails both checks and shows two messages.
                    If Not template.Contains(ResourceStrings.StringTable.GetString(2508)) AndAlso Not template.Contains(ResourceStrings.StringTable.GetString(2528)) Then
                        hasError = True
                        MsgBox(ResourceStrings.StringTable.GetString(2546), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    End If
                End If

                If Not hasError Then
                    If FS1.Checked Then
                        styleMode = 1
                        styleValue = ResourceStrings.StringTable.GetString(2590)
                    End If
                    If FS2.Checked Then
                        styleMode = 2
                        styleValue = ResourceStrings.StringTable.GetString(2642)
                    End If
                    If FS3.Checked Then
                        styleMode = 3
                        styleValue = TextBox1.Text
                    End If
                    If FS4.Checked Then
                        styleMode = 4
                        styleValue = ResourceStrings.StringTable.GetString(3010)
                    End If
                    ' With no style button checked, styleMode stays 0 and the text falls back to
                    ' the first option's value.
                    If Trim(styleValue) = "" Then
                        styleValue = ResourceStrings.StringTable.GetString(2590)
                    End If

                    AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(2370), CStr(styleMode))
                    AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(2394), styleValue)
                Else
                    ' Returns without closing so the user can correct the template.
                    Exit Sub
                End If
            End If

            ' The form is disposed first, so the confirmation appears after the dialog has gone.
            Me.Dispose()
            MsgBox(ResourceStrings.StringTable.GetString(3054), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged, RadioButton1.CheckedChanged
        If Not isLoading Then
            GroupBox2.Enabled = RadioButton1.Checked
        End If
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        If Not isLoading Then
            ' Editing the template text selects the custom option automatically.
            FS3.Checked = True
        End If
    End Sub
End Class
End Namespace
