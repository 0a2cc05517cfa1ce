Imports ExcelExport
Imports ResourceStrings

Namespace EXCEL必备工具箱
    Partial Public Class ZhwyDialog
        Inherits Form

        Private _isRunning As Boolean
        Private _rawSettings As String
        Public SettingValues As Dictionary(Of String, String)

        Private Sub OnFormLoad(sender As Object, e As EventArgs) Handles Me.Load
            Dim parts() As String
            Dim entry As String
            Dim key As String
            Try
                Me.Icon = AddinGlobals.GetFormIcon(Me)
                Dim value As String = ""

                value = AddinGlobals.ReadSetting(StringTable.GetString(678504))
                If value <> "" Then
                    ' An empty setting keeps the designer default; any stored value other than
                    ' this one selects RadioButton2.
                    If value <> StringTable.GetString(41816) Then
                        RadioButton2.Checked = True
                    Else
                        RadioButton1.Checked = True
                    End If
                End If

                value = AddinGlobals.ReadSetting(StringTable.GetString(678522))
                If value <> "" Then
                    If value <> StringTable.GetString(16058) Then
                        RadioButton4.Checked = True
                    Else
                        RadioButton3.Checked = True
                    End If
                End If

                value = AddinGlobals.ReadSetting(StringTable.GetString(117580))
                If value <> "" Then
                    _rawSettings = value
                End If

                parts = Split(_rawSettings, StringTable.GetString(28186))
                For Each entry In parts
                    If entry <> "" Then
                        ' Each entry is key=value, and the value is the text between the first and
                        ' second "=". A repeated key keeps its last value but is listed twice.
                        key = entry.Split("="c)(0)
                        value = entry.Split("="c)(1)
                        SettingValues(key) = value
                        ComYH.Items.Add(key)
                    End If
                Next

                value = AddinGlobals.ReadSetting(StringTable.GetString(678544))
                ' The first preset is selected before the saved one is tried, so a name no longer
                ' in the list falls back to it.
                ComYH.SelectedIndex = 0
                If value <> "" Then
                    If ComYH.Items.Contains(value) Then
                        ComYH.Text = value
                    End If
                End If

                value = AddinGlobals.ReadSetting(StringTable.GetString(678562))
                ' Unlike the option buttons, a missing setting clears the checkbox.
                If value <> StringTable.GetString(10170) Then
                    CheckBox1.Checked = False
                Else
                    CheckBox1.Checked = True
                End If

                If CheckBox1.Checked Then
                    If AddinGlobals.ExcelApp.Windows.Count > 0 Then
                        AddinGlobals.ExcelApp.WindowState = Microsoft.Office.Interop.Excel.XlWindowState.xlMinimized
                        ' Briefly making the form topmost pulls it in front once Excel is
                        ' minimised; clearing it again keeps it from staying above other windows.
                        Me.TopMost = True
                        Me.Activate()
                        Me.TopMost = False
                    End If
                    ' This is reached only when the box is checked, so both groups end up disabled
                    ' and the form shows in the taskbar.
                    GroupBox1.Enabled = Not CheckBox1.Checked
                    GroupBox2.Enabled = Not CheckBox1.Checked
                    Me.ShowInTaskbar = CheckBox1.Checked
                End If

                _isRunning = False
            Catch ex As Exception
                AddinGlobals.ReportError()
            End Try
        End Sub

        Private Sub OnFormShownNoOp(sender As Object, e As EventArgs) Handles Me.Shown
        End Sub

        Private Sub OnRefreshClick(sender As Object, e As EventArgs) Handles Button4.Click
            AddinGlobals.InitializeForm(Me)
        End Sub

        Private Sub OnShowWarning(sender As Object, e As EventArgs) Handles RadioButton3.CheckedChanged
            ' Nothing is saved while _isRunning is True.
            If _isRunning Then
                Exit Sub
            End If
            AddinGlobals.SaveSetting(StringTable.GetString(678522), CStr(IIf(RadioButton3.Checked, StringTable.GetString(16058), StringTable.GetString(678378))))
        End Sub

        Private Sub OnShowInfo(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
            If Not _isRunning Then
                AddinGlobals.SaveSetting(StringTable.GetString(678504), CStr(IIf(RadioButton1.Checked, StringTable.GetString(41816), StringTable.GetString(54920))))
            End If
        End Sub

        Private Sub OnHelpClick(sender As Object, e As EventArgs) Handles Button2.Click
            Me.Dispose()
        End Sub

        Private Sub OnPresetTextChanged(sender As Object, e As EventArgs) Handles ComYH.TextChanged
            Try
                If Not _isRunning Then
                    AddinGlobals.SaveSetting(StringTable.GetString(678544), ComYH.Text)
                End If
            Catch ex As Exception
            End Try
        End Sub

    End Class
End Namespace
