' Partial handlers for the DSuse form. On load, the form restores a saved key and the VBA check
' box state, and fills the company combo box from DSsetup's list, selecting the saved company or
' else the first entry. Link handlers open the setup form, the help and tutorial links, or fresh
' history and favorites windows placed against this form's right edge. On closing, the form
' cancels the shared cancellation source and disposes both child windows. _isReady, cleared at the
' end of load, gates whether the submit handler saves the company choice.
Imports System.Net.Http
Imports Newtonsoft.Json
Imports System.Text
Imports System.Threading
Imports System.Windows.Forms
Imports System.Drawing

Namespace EXCEL必备工具箱
Partial Public Class DSuse
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Company list filled from the DSsetup list keys in OnFormLoad; OnSubmitClick reads its text
    ''' back.
    ''' </summary>
    Public WithEvents DScompany As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Any exception during setup goes to ReportError, so the remaining steps after the failing one
    ''' are skipped.
    ''' </summary>
    Private Sub OnFormLoad(sender As Object, e As EventArgs)
        Dim savedKey As String
        Dim savedCompany As String
        Dim wzList As Dictionary(Of String, String)
        Try
            NumberSetter.Bind(GetLeftPanel(Me), 0, NumberSetter.TabIndex)
            FormPropertySetter.Bind(Me, ExcelExport.AddinGlobals.GetFormIcon(Me), FormPropertySetter.Icon)
            savedKey = ExcelExport.AddinGlobals.ReadSetting(DirectCast(GetObjectFromIndex(6928), String))
            ' The text box is only written when a key was saved, so an empty setting leaves its
            ' default text in place.
            If savedKey <> "" Then
                NameTextSetter.Bind(GetInputTextBox(Me), savedKey, NameTextSetter.Text)
            End If
            ControlsAdder.Add(Me, RichTextBox1, ControlsAdder.AddToControls)
            ControlStateReader.Bind(RichTextBox1, ControlStateReader.BringToFront)
            ' An empty setting means the VBA box starts checked; any stored value starts it
            ' unchecked.
            If ExcelExport.AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(6960)) = "" Then
                BooleanSetter.Bind(GetUseVbaCheckBox(Me), True, BooleanSetter.Checked)
            Else
                BooleanSetter.Bind(chkUseVBA, False, BooleanSetter.Checked)
            End If
            wzList = DSsetup.GetWZlist()
            ' With no entries, the combo stays empty and no company is selected or restored.
            If wzList.Keys.Count > 0 Then
                For Each key As String In wzList.Keys
                    ' Each key loses its last four characters, e.g. a 10-character key adds its
                    ' first 6 characters as the item.
                    ListItemAdder.AddItem(GetComboBoxItems(DScompany), TextOperations.Slice(key, NumberConverter.GetLength(key, NumberConverter.Length) - 4, TextOperations.LeftPart), ListItemAdder.Add)
                Next
                savedCompany = ExcelExport.AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(5220))
                ' This test and the next are complements, so exactly one runs: restore the saved
                ' company if it is still listed, otherwise select index 0.
                If savedCompany <> "" AndAlso ListMembership.ContainsItem(GetComboBoxItems(DScompany), savedCompany, ListMembership.Contains) Then
                    NameTextSetter.Bind(GetCompanyComboBox(Me), savedCompany, NameTextSetter.Text)
                End If
                If savedCompany = "" OrElse Not ListMembership.ContainsItem(GetComboBoxItems(DScompany), savedCompany, ListMembership.Contains) Then
                    NumberSetter.Bind(GetCompanyComboBox(Me), 0, NumberSetter.SelectedIndex)
                    savedCompany = TextFunctions.Bind(GetCompanyComboBox(Me), TextFunctions.Text)
                End If
            End If
            ExcelExport.AddinGlobals.LayoutFormControls(Me)
            ' Cleared last so that OnSubmitClick persists the company choice made on this form.
            _isReady = False
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

    '密码设置指南
    Private Sub ShowSetup(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Try
            ' A new setup form is built on every click and handed this form through Instance.
            Dim setupForm As New DSsetup()
            setupForm.Instance(Me)
            Validation.ExcelHelper.RestoreFormState(setupForm)
        Catch ex As Exception
            InitializeSettings()
        End Try
    End Sub

    Private Sub RefreshView(sender As Object, e As EventArgs)
        ExcelExport.AddinGlobals.InitializeForm(Me)
    End Sub

    '跳转到文档
    Private Sub OpenHelpLink(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Try
            ProcessStarter.Bind(DirectCast(GetObjectFromIndex(2642), String), ProcessStarter.Start)
        Catch ex As Exception
            InitializeSettings()
        End Try
    End Sub

    '跳转到教程
    Private Sub OpenTutorialLink(sender As Object, e As LinkLabelLinkClickedEventArgs)
        ProcessStarter.Bind(ResourceStrings.StringTable.GetString(2590), ProcessStarter.Start)
    End Sub

    Private Sub ShowHistory(sender As Object, e As LinkLabelLinkClickedEventArgs)
        '密码记录点击之后显示
        Try
            ' A live history window is disposed and replaced rather than reused, so each click
            ' shows a freshly built one; errors while disposing are ignored.
            If DShistoryForm IsNot Nothing AndAlso Not ControlStateReader.Bind(DShistoryForm, ControlStateReader.IsDisposed) Then
                Try
                    MethodCaller.Bind(DShistoryForm, MethodCaller.Dispose)
                    DShistoryForm = Nothing
                Catch ex As Exception
                End Try
            End If
            If DShistoryForm Is Nothing Then
                DShistoryForm = New DShistory()
            End If
            ' Docks to the right edge: Location (100, 50) with Width 400 puts the window at (500,
            ' 50).
            LocationSetter.Bind(DShistoryForm, New Point(IntegerReader.Bind(PropertyReader.Bind(Me, PropertyReader.Location), IntegerReader.X) + IntegerReader.Bind(Me, IntegerReader.Width), _
                IntegerReader.Bind(PropertyReader.Bind(Me, PropertyReader.Location), IntegerReader.Y)), LocationSetter.Location)
            DShistoryForm.Instance(Me)
            MethodCaller.Bind(DShistoryForm, MethodCaller.Show)
            MethodCaller.Bind(DShistoryForm, MethodCaller.Activate)
        Catch ex As Exception
            InitializeSettings()
        End Try
    End Sub

    Private Sub ShowFavorites(sender As Object, e As LinkLabelLinkClickedEventArgs)
        '收藏窗口
        Try
            ' Same replace-then-show sequence as ShowHistory, applied to the favorites window.
            If DSFavoriteForm IsNot Nothing AndAlso Not ControlStateReader.Bind(DSFavoriteForm, ControlStateReader.IsDisposed) Then
                Try
                    MethodCaller.Bind(DSFavoriteForm, MethodCaller.Dispose)
                    DSFavoriteForm = Nothing
                Catch ex As Exception
                End Try
            End If
            If DSFavoriteForm Is Nothing Then
                DSFavoriteForm = New dsFavorite()
            End If
            LocationSetter.Bind(DSFavoriteForm, New Point(IntegerReader.Bind(PropertyReader.Bind(Me, PropertyReader.Location), IntegerReader.X) + IntegerReader.Bind(Me, IntegerReader.Width), _
                IntegerReader.Bind(PropertyReader.Bind(Me, PropertyReader.Location), IntegerReader.Y)), LocationSetter.Location)
            ' Favorites receive this form through GetFavoriteFormInstance rather than an Instance
            ' method.
            GetFavoriteFormInstance(DSFavoriteForm, Me)
            MethodCaller.Bind(DSFavoriteForm, MethodCaller.Show)
            MethodCaller.Bind(DSFavoriteForm, MethodCaller.Activate)
        Catch ex As Exception
            InitializeSettings()
        End Try
    End Sub

    '关闭窗体单必须要隐藏密码记录
    Private Sub OnFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        Try
            ' Pending work tied to the token source is cancelled before the child windows go away.
            If _cancellationTokenSource IsNot Nothing Then
                MethodCaller.Bind(_cancellationTokenSource, MethodCaller.Cancel)
            End If

            ' The field is disposed but not set to Nothing; ShowHistory handles this by checking
            ' IsDisposed before creating a new window.
            If DShistoryForm IsNot Nothing Then
                If Not ControlStateReader.Bind(DShistoryForm, ControlStateReader.IsDisposed) Then
                    Try
                        MethodCaller.Bind(DShistoryForm, MethodCaller.Dispose)
                    Catch ex As Exception
                    End Try
                End If
            End If

            If DSFavoriteForm IsNot Nothing Then
                If Not ControlStateReader.Bind(DSFavoriteForm, ControlStateReader.IsDisposed) Then
                    Try
                        MethodCaller.Bind(DSFavoriteForm, MethodCaller.Dispose)
                    Catch ex As Exception
                    End Try
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub OnFormShown(sender As Object, e As EventArgs)
        MethodCaller.Bind(Me, MethodCaller.Close)
    End Sub

    Private Sub OnVbaToggled(sender As Object, e As EventArgs)
    End Sub

    Private Sub OnSubmitClick(sender As Object, e As EventArgs)
        If Not _isReady Then
            ' Writes under the same setting key OnFormLoad reads at 5220, so the next load can
            ' restore this company if it is still listed.
            AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(5220), TextFunctions.Bind(GetCompanyComboBox(Me), TextFunctions.Text))
        End If
    End Sub

End Class
End Namespace
