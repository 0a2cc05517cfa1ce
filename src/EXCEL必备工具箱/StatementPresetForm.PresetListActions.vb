Imports System.IO
Imports System.Text

Namespace EXCEL必备工具箱
Partial Public Class StatementPresetForm
    Inherits Form

    Private _hasChanges As Boolean

    Private Sub SaveAllEntries()
        Try
            Dim content As String = ""
            For Each key As String In _dataStore.SettingValues.Keys
                content = content & key & ResourceStrings.StringTable.GetString(43628) & _dataStore.SettingValues(key) & ResourceStrings.StringTable.GetString(28186)
            Next
            ' An empty dictionary writes nothing, so the previously stored setting stays in place.
            ' Clearing it is left to ConfirmClearEntries.
            If content <> "" Then
                ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(117580), content)
            End If
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub LoadSelectedEntry(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComYH.SelectedIndexChanged
        Try
            ' Does nothing while _isInitializing is True.
            If _isInitializing = True Then Return
            Dim key As String = Trim(ComYH.Text)
            If Not _dataStore.SettingValues.Keys.Contains(key) Then Return
            Dim part As String = ""
            ' Parts are positional: 0 number, 1 to 6 paired fields. If a part is missing, an
            ' exception goes to ReportError, and fields filled before it keep their new values.
            Dim parts() As String = Validation.ExcelHelper.SplitByDelimiter(_dataStore.SettingValues(key), ResourceStrings.StringTable.GetString(117564))
            part = parts(0)
            ' Val reads leading digits and gives 0 for text without any, so "12abc" becomes 12.
            nBT.Value = CDec(Val(parts(0)))
            part = parts(1)
            RQcom.Text = Validation.ExcelHelper.SplitByDelimiter(part, ResourceStrings.StringTable.GetString(117572))(0)
            RQbt.Text = Validation.ExcelHelper.SplitByDelimiter(part, ResourceStrings.StringTable.GetString(117572))(1)
            part = parts(2)
            ZYcom.Text = Validation.ExcelHelper.SplitByDelimiter(part, ResourceStrings.StringTable.GetString(117572))(0)
            ZYbt.Text = Validation.ExcelHelper.SplitByDelimiter(part, ResourceStrings.StringTable.GetString(117572))(1)
            part = parts(3)
            XStype.SelectedIndex = CInt(Val(part))
            If JEtype.SelectedIndex = 2 Then
                part = parts(4)
                SZcom.Text = Validation.ExcelHelper.SplitByDelimiter(part, ResourceStrings.StringTable.GetString(117572))(0)
                SZbt.Text = Validation.ExcelHelper.SplitByDelimiter(part, ResourceStrings.StringTable.GetString(117572))(1)
            End If
            part = parts(5)
            QTcom.Text = Validation.ExcelHelper.SplitByDelimiter(part, ResourceStrings.StringTable.GetString(117572))(0)
            QTbt.Text = Validation.ExcelHelper.SplitByDelimiter(part, ResourceStrings.StringTable.GetString(117572))(1)
            If XStype.SelectedIndex = 0 Then
                part = parts(6)
                ZCcom.Text = Validation.ExcelHelper.SplitByDelimiter(part, ResourceStrings.StringTable.GetString(117572))(0)
                ZCbt.Text = Validation.ExcelHelper.SplitByDelimiter(part, ResourceStrings.StringTable.GetString(117572))(1)
            End If
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub ExportEntriesToText(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            Dim content As String = ExcelExport.AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(117580))
            ' The stored setting wins. Entries held in _dataStore are exported only when nothing
            ' has been saved yet.
            If content = "" Then
                For Each key As String In _dataStore.SettingValues.Keys
                    content = content & key & ResourceStrings.StringTable.GetString(43628) & _dataStore.SettingValues(key) & ResourceStrings.StringTable.GetString(28186)
                Next
            End If
            Dim filePath As String = My.Computer.FileSystem.SpecialDirectories.Desktop
            If Not filePath.EndsWith(ResourceStrings.StringTable.GetString(400)) Then filePath = filePath & ResourceStrings.StringTable.GetString(400)
            filePath = filePath & ResourceStrings.StringTable.GetString(117622)
            ' WriteAllText overwrites any existing file of the same name on the desktop.
            File.WriteAllText(filePath, content, Encoding.GetEncoding(ResourceStrings.StringTable.GetString(1274)))
            MsgBox(ResourceStrings.StringTable.GetString(117652), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub ImportFromFile(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.Click
        Try
            If MsgBox(ResourceStrings.StringTable.GetString(117706), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, ResourceStrings.StringTable.GetString(380)) <> MsgBoxResult.Yes Then Return
            Dim fileName As String = ""
            Dim dialog As OpenFileDialog = New OpenFileDialog
            Dim lastFolder As String = ExcelExport.AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(17186))
            If My.Computer.FileSystem.DirectoryExists(lastFolder) Then dialog.InitialDirectory = lastFolder
            dialog.Filter = ResourceStrings.StringTable.GetString(117784)
            dialog.Title = ResourceStrings.StringTable.GetString(117810)
            Me.Hide()
            If dialog.ShowDialog() <> DialogResult.OK Then
                Me.Show()
                Return
            End If
            fileName = dialog.FileName
            ' The chosen folder is saved so the next import dialog opens there.
            ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(17186), ExcelExport.AddinGlobals.GetParentPath(fileName))
            Me.Show()
            Dim content As String = ""
            content = File.ReadAllText(fileName, Encoding.GetEncoding(ResourceStrings.StringTable.GetString(1274)))
            ' A file that lacks any of the 43628, 117564 and 117572 separators is rejected,
            ' and the stored setting is left untouched.
            If Not (content.Contains(ResourceStrings.StringTable.GetString(43628)) AndAlso content.Contains(ResourceStrings.StringTable.GetString(117564)) AndAlso content.Contains(ResourceStrings.StringTable.GetString(117572))) Then
                MsgBox(fileName & ResourceStrings.StringTable.GetString(117842), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                Return
            End If
            ' An import replaces the whole stored setting; it does not merge with existing
            ' entries.
            ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(117580), content)
            ' _hasChanges is set before both forms close, so any close handling can see it.
            _hasChanges = True
            _dataStore.Close()
            Me.Close()
            MsgBox(ResourceStrings.StringTable.GetString(117884), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub ConfirmClearEntries(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button6.Click
        Try
            If MsgBox(ResourceStrings.StringTable.GetString(117956), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, ResourceStrings.StringTable.GetString(380)) = MsgBoxResult.Yes Then
                ' Saving an empty string here is the one place in this form that clears the stored
                ' setting.
                ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(117580), "")
                _hasChanges = True
                _dataStore.Close()
                Me.Close()
                MsgBox(ResourceStrings.StringTable.GetString(118006), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
            Else
                Return
            End If
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

End Class
End Namespace
