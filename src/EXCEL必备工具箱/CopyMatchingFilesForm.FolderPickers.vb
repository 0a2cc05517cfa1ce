Imports System.IO
Imports ExcelExport

Namespace EXCEL必备工具箱
Partial Public Class CopyMatchingFilesForm
    Inherits Form

    Friend Shared Instance As CopyMatchingFilesForm

    Private Sub ImportFolderClick(ByVal A As Object, ByVal B As EventArgs)
        Try
            Dim FB As New FolderBrowserDialog
            ' Both folder dialogs read and save this same key, so each one opens at the folder
            ' last picked in either. If that folder no longer exists, the dialog keeps its default
            ' start.
            Dim N As String = AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(17186))
            If My.Computer.FileSystem.DirectoryExists(N) Then
                FB.SelectedPath = N
            End If
            FB.ShowNewFolderButton = False
            FB.Description = ResourceStrings.StringTable.GetString(17206)
            ' Cancel leaves the text box and the saved start folder unchanged.
            If FB.ShowDialog() <> DialogResult.OK Then
                FB.Dispose()
                Exit Sub
            End If
            N = FB.SelectedPath
            AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(17186), N)
            DataTextBox.Text = FB.SelectedPath
            FB.Dispose()
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub SelectAndSaveFolderClick(ByVal A As Object, ByVal B As EventArgs)
        Try
            Dim FB As New FolderBrowserDialog
            Dim N As String = AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(17186))
            If My.Computer.FileSystem.DirectoryExists(N) Then
                FB.SelectedPath = N
            End If
            FB.ShowNewFolderButton = True
            FB.Description = ResourceStrings.StringTable.GetString(17206)
            FB.ShowNewFolderButton = True
            If FB.ShowDialog() <> DialogResult.OK Then
                FB.Dispose()
                Exit Sub
            End If
            N = FB.SelectedPath
            AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(17186), N)
            ValueTextBox.Text = FB.SelectedPath
            FB.Dispose()
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub RefreshStatusClick(ByVal A As Object, ByVal B As EventArgs)
        If _isBusy Then
            Exit Sub
        End If
        ' Only a folder that exists is saved, so a half-typed or wrong path keeps the last good
        ' value.
        If Directory.Exists(DataTextBox.Text) Then
            AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(16142), DataTextBox.Text)
        End If
    End Sub

    Private Sub ValidateSelectionClick(ByVal A As Object, ByVal B As EventArgs)
        If _isBusy Then
            Exit Sub
        End If
        If Directory.Exists(ValueTextBox.Text) Then
            AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(16164), ValueTextBox.Text)
        End If
    End Sub

    Private Sub ReportStatusLoop(ByVal A As Object, ByVal B As EventArgs)
        If Not _isBusy Then
            ' Checked saves string 10170 and unchecked saves an empty string. IIf evaluates both
            ' branches before choosing.
            AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(16184), CStr(IIf(OptionCheckBox2.Checked, ResourceStrings.StringTable.GetString(10170), "")))
        End If
    End Sub

    Private Sub ShowWorkbookMessage(ByVal A As Object, ByVal B As EventArgs)
        If Not _isBusy Then
            AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(16206), CStr(IIf(SecondCheckBox.Checked, ResourceStrings.StringTable.GetString(10170), "")))
        End If
    End Sub

    Private Sub SaveThirdOption(ByVal A As Object, ByVal B As EventArgs)
        If _isBusy Then
            Exit Sub
        End If
        AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(16226), CStr(IIf(ThirdCheckBox.Checked, ResourceStrings.StringTable.GetString(10170), "")))
    End Sub

    Private Sub ShowComboBoxInfo(ByVal A As Object, ByVal B As EventArgs)
        If Not _isBusy Then
            AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(16246), TypeComboBox.Text)
        End If
    End Sub

    Private Sub ShowRadioButtonInfo(ByVal A As Object, ByVal B As EventArgs)
        If Not _isBusy Then
            ' RadioButton1 is saved as an empty string, and the other choice as string 2462.
            AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(16288), CStr(IIf(RadioButton1.Checked, "", ResourceStrings.StringTable.GetString(2462))))
        End If
    End Sub

    Private Sub UpdateRadioGroups(ByVal A As Object, ByVal B As EventArgs)
        ' This also skips the group enabling, so while busy both groups keep their current Enabled
        ' state.
        If _isBusy Then
            Exit Sub
        End If
        ' Only the group belonging to the checked radio accepts input.
        group1.Enabled = FirstRadio.Checked
        group2.Enabled = SecondRadio.Checked
        AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(16308), CStr(IIf(FirstRadio.Checked, "", ResourceStrings.StringTable.GetString(2462))))
    End Sub

    Private Sub SaveNameText(ByVal A As Object, ByVal B As EventArgs)
        If _isBusy Then
            Exit Sub
        End If
        AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(16328), NameTextBox.Text)
    End Sub

    Private Sub ShowCheckBoxInfo(ByVal A As Object, ByVal B As EventArgs)
        If _isBusy Then
            Exit Sub
        End If
        AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(16266), CStr(IIf(FolderCheckBox.Checked, ResourceStrings.StringTable.GetString(10170), "")))
    End Sub
End Class
End Namespace
