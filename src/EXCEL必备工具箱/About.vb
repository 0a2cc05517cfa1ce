' An About dialog for the add-in that, on load, applies the form font and fills its labels and
' buttons from stored settings and a string table. It also picks one of two radio buttons after
' checking that a stored folder holds an expected file, restores the last selected tab, and reads
' a sectioned text file into _languageMap and ComboBox1 before deleting that file. The click
' handlers close the form, open other forms or links, and save the radio choice, falling back to
' RadioButton1 when the folder check fails.
Imports System.IO

Namespace EXCEL必备工具箱
Partial Public Class About
    Inherits System.Windows.Forms.Form

    Private _isReady As Boolean
    Private _settingsFile As String
    ''' <summary>
    ''' Keys are section names from the settings file. A repeated section name overwrites the
    ''' earlier value, so the last one read wins.
    ''' </summary>
    Private _languageMap As Dictionary(Of String, String)
    Private _hourlyRate As Double

    Private Sub LoadConfigurationFile(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            FormPropertySetter.Bind(Me, ExcelExport.AddinGlobals.GetFormFont(Me), FormPropertySetter.Font)
            Dim settingText As String = ExcelExport.AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(511914))
            ComboBox1.DrawMode = DrawMode.OwnerDrawVariable
            ' Row height scales with _hourlyRate; for example, 1.25 gives CInt(24 * 1.25) = 30.
            ComboBox1.ItemHeight = CInt(24 * _hourlyRate)
            ' When IsVisible is set, the three registration buttons are hidden and Label6 and
            ' LinkLabel2 are shown in their place.
            If ExcelExport.AddinGlobals.IsVisible Then
                ZCHE.Visible = False
                SS_ZCHE.Visible = False
                GD_ZCHE.Visible = False
                Label6.Visible = True
                LinkLabel2.Visible = True
            End If
            If settingText <> "" Then
                BB.Text = settingText & ResourceStrings.StringTable.GetString(577904)
            End If
            ' An empty LastSheetName gives all three buttons one caption; any other value gives
            ' them a different one.
            If ExcelExport.AddinGlobals.LastSheetName = "" Then
                ZCHE.Text = CStr(DecodeText(624444))
                SS_ZCHE.Text = CStr(DecodeText(624444))
                GD_ZCHE.Text = CStr(DecodeText(624444))
            Else
                ZCHE.Text = ResourceStrings.StringTable.GetString(626294)
                SS_ZCHE.Text = CStr(DecodeText(626294))
                GD_ZCHE.Text = CStr(DecodeText(626294))
            End If
            settingText = ExcelExport.AddinGlobals.ReadSetting(CStr(DecodeText(428388)))
            Dim pathValid As Boolean = True
            ' RadioButton2 is checked only when the stored choice matches, the folder setting is
            ' non-empty and Dir finds the file. If the choice matches but the path fails, neither
            ' button is set here.
            If CStr(ReadText(ResourceStrings.StringTable.GetString(428408))) = ResourceStrings.StringTable.GetString(10170) Then
                If settingText = "" Then
                    pathValid = False
                ElseIf Dir(settingText & ResourceStrings.StringTable.GetString(675472), FileAttribute.Normal) = "" Then
                    pathValid = False
                End If
                If pathValid Then
                    RadioButton2.Checked = True
                End If
            Else
                RadioButton1.Checked = True
            End If
            ' Val returns 0 for non-numeric text, so a missing or bad value selects the first tab.
            TabControl1.SelectedIndex = CInt(Val(CStr(ReadText(ResourceStrings.StringTable.GetString(675312)))))
            ' The file is read only when this check text is empty; otherwise a critical message is
            ' shown and no items are loaded.
            If Not IsEmptyText(DecodeText(675490)) Then
                MsgBox(ResourceStrings.StringTable.GetString(675528), MsgBoxStyle.Critical, DecodeText(380))
            Else
                Dim sr As StreamReader = New StreamReader(_settingsFile, System.Text.Encoding.GetEncoding(ResourceStrings.StringTable.GetString(1274)))
                Try
                    Dim line As String = ""
                    Dim SheetNam As String = ""
                    ' Blank lines are skipped. Lines that come before the first section header are
                    ' ignored, because SheetNam is still empty.
                    Do While Not sr.EndOfStream
                        line = Trim(sr.ReadLine())
                        If line = "" Then
                            Continue Do
                        End If
                        If line.StartsWith(ResourceStrings.StringTable.GetString(43570)) AndAlso line.EndsWith(ResourceStrings.StringTable.GetString(21486)) Then
                            ' Drops the first and last characters of the header, so a
                            ' six-character header yields its four middle characters.
                            SheetNam = line.Substring(1, line.Length - 2)
                        ElseIf SheetNam <> "" AndAlso line.StartsWith(ResourceStrings.StringTable.GetString(675516)) Then
                            ' Keeps everything after the first four characters; for example, a
                            ' 10-character line stores its last 6.
                            _languageMap(SheetNam) = Strings.Right(line, line.Length - 4)
                        End If
                    Loop
                    If _languageMap.Keys.Count > 0 Then
                        ComboBox1.Items.AddRange(_languageMap.Keys.ToArray)
                    End If
                Finally
                    If sr IsNot Nothing Then
                        sr.Close()
                    End If
                End Try
            End If
            ' The file is deleted after every load attempt, and errors from the delete are
            ' discarded by the empty Catch.
            Try
                If File.Exists(_settingsFile) Then
                    File.Delete(_settingsFile)
                End If
            Catch ex As Exception
            End Try
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
        ' Runs on both the success and the error path.
        _isReady = False
    End Sub

    Private Sub CloseForm(sender As Object, e As EventArgs) Handles Button1.Click, Button2.Click, Button5.Click
        Me.Close()
    End Sub

    Private Sub ConfirmAndClose(sender As Object, e As EventArgs) Handles ZCHE.Click, SS_ZCHE.Click, GD_ZCHE.Click
        Try
            ' Confirmation is asked only when LastSheetName is non-empty; answering No leaves the
            ' form open.
            If ExcelExport.AddinGlobals.LastSheetName <> "" Then
                If MsgBox(DecodeText(626720), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, ResourceStrings.StringTable.GetString(380)) = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
            Dim NewForm As New RegistrationForm
            Validation.ExcelHelper.RestoreFormState(NewForm)
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub ShowHelpAndClose(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Dim HelpForm As New HelpForm
        HelpForm.Show()
        Me.Close()
    End Sub

    Private Sub OpenLinkLabel5Target(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        ' The link text itself is launched, and there is no handler here for a failure.
        Process.Start(LinkLabel5.Text)
    End Sub

    Private Sub ShowAuthorDialog(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        ' AboutForm is created before this form closes and is then shown through RestoreFormState.
        Dim NewForm As New AboutForm
        Me.Close()
        Validation.ExcelHelper.RestoreFormState(NewForm)
    End Sub

    Private Sub RunStartupChecks(sender As Object, e As EventArgs) Handles RadioButton2.Click
        Dim settingText As String = ExcelExport.AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(428388))
        Dim pathValid As Boolean = True
        Try
            ' A folder setting that is empty, or lacks the file, makes pathValid False. If
            ' RadioButton2 is not checked, the value stays True.
            If RadioButton2.Checked Then
                If settingText <> "" Then
                    If Not File.Exists(Path.Combine(settingText, ResourceStrings.StringTable.GetString(428232))) Then
                        pathValid = False
                    End If
                Else
                    pathValid = False
                End If
            End If
            If pathValid Then
                SetRegistryValue(ResourceStrings.StringTable.GetString(428408), DecodeText(10170))
            Else
                ' On a failed check the choice reverts to RadioButton1, that choice is saved, and
                ' the user is informed.
                RadioButton1.Checked = True
                ExcelExport.AddinGlobals.SaveSetting(CStr(DecodeText(428408)), ResourceStrings.StringTable.GetString(2462))
                MsgBox(DecodeText(488248), MsgBoxStyle.Information, DecodeText(380))
            End If
        Catch ex As Exception
            ' Any exception from the check or the save leads to ResetRegistry when Err.Number is
            ' set.
            If Err.Number <> 0 Then
                ResetRegistry()
            End If
        End Try
    End Sub

    Private Sub ShowInfoMessage(sender As Object, e As EventArgs) Handles RadioButton1.Click
        ' Saved unconditionally; unlike RadioButton2, no path is checked.
        SetRegistryValue(DecodeText(428408), ResourceStrings.StringTable.GetString(2462))
    End Sub

    Private Sub OpenProjectPage(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Try
            ' Launch errors are reported through ReportError instead of escaping the handler.
            Process.Start(CStr(DecodeText(675974)))
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub OpenSupportPage(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        Try
            Process.Start(CStr(DecodeText(82180)))
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

End Class
End Namespace
