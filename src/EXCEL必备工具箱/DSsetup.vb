' Provides a settings dialog for a list of chat-model connections, each kept as one '&'-joined
' record of API key, API URL, model name and page URL. GetWZlist builds the catalogue by merging a
' few built-in model names with registry values under CRYPTPublicLIB whose names contain '&';
' built-ins named in a deleted-names setting are left out. The form loads that catalogue into its
' combo box and fills the text boxes from the chosen record. It then saves, deletes or resets
' records through AddinGlobals settings. Instance must be called first with the DSuse form,
' because save, delete and reset mirror their list changes into that form's combo box.
Imports ExcelExport
Imports Validation

Namespace EXCEL必备工具箱
Public Class DSsetup
    ''' <summary>
    ''' Stays True until DSsetup_Load has filled the list, so that DScompany_SelectedIndexChanged
    ''' ignores the index changes made while loading.
    ''' </summary>
    Dim Loading As Boolean = True
    ''' <summary>
    ''' The caller's DSuse form, whose DScompany list is kept in step with this form's list; it is
    ''' Nothing until Instance runs.
    ''' </summary>
    Dim DSuseSet As DSuse
    ''' <summary>
    ''' Only stores the form reference and always returns Nothing.
    ''' </summary>
    Public Function Instance(ByVal frm As DSuse) As Object
        Instance = Nothing
        DSuseSet = frm
    End Function
    ''' <summary>
    ''' Returns an empty dictionary when nothing is found or when any step throws, because ReDict is
    ''' only replaced after every step has succeeded.
    ''' </summary>
    Public Shared Function GetWZlist() As Dictionary(Of String, String)
        Dim ReDict As New Dictionary(Of String, String)
        Dim WZDict As New Dictionary(Of String, String)
        Try
            Dim WZkey As String = AddinGlobals.ReadSetting("百度WenXin软件ID信息")
            Dim WZlist As New List(Of String)
            ' The deleted-names setting is an '&'-joined list of built-in names the user removed,
            ' for example "ERNIE-4.0&Yi-34B-Chat".
            If WZkey <> "" Then WZlist = ExcelHelper.SplitByDelimiter(WZkey, "&").ToList()

            If Not WZlist.Contains("ERNIE-3.5-8K") Then WZDict("ERNIE-3.5-8K") = "https://aip.baidubce.com/rpc/2.0/ai_custom/v1/wenxinworkshop/chat/completions_pro"
            If Not WZlist.Contains("ERNIE-4.0") Then WZDict("ERNIE-4.0") = "https://aip.baidubce.com/rpc/2.0/ai_custom/v1/wenxinworkshop/chat/completions_pro"
            If Not WZlist.Contains("Yi-34B-Chat") Then WZDict("Yi-34B-Chat") = "https://aip.baidubce.com/rpc/2.0/ai_custom/v1/wenxinworkshop/chat/yi_34b_chat"

            ' The key is opened read-only here; a missing key leaves only the built-in entries.
            Dim hkey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(CRYPTPublicLIB, False)
            ' 检查获取到的键值是否有效
            Dim KEYurl As String = ""
            If hkey IsNot Nothing Then
                Dim keyids() As String = hkey.GetValueNames()
                For Each xuhao As String In keyids
                    ' Only value names containing '&' count as user records; other values under
                    ' the same key are skipped, and a later name overwrites an earlier entry in
                    ' the dictionary.
                    If xuhao.Contains("&") Then
                        KEYurl = CStr(hkey.GetValue(xuhao))
                        WZDict(xuhao) = KEYurl
                    End If
                Next
                hkey.Close()
            End If

            If WZDict.Keys.Count > 0 Then
                ReDict = WZDict
            End If
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try

        Return ReDict
    End Function

    ''' <summary>
    ''' Fills the combo box from GetWZlist, selects a remembered name if it is listed or else the
    ''' first item, and copies that record into the text boxes. When the catalogue is empty, the
    ''' list and fields are left as they were.
    ''' </summary>
    Private Sub LoadModelList()
        Try
            '自动填写
            Dim keyData As Dictionary(Of String, String) = GetWZlist()
            If keyData.Keys.Count > 0 Then
                Me.DScompany.Items.Clear()
                For Each keyname As String In keyData.Keys
                    ' Each list item is its key with the first four characters dropped; a key
                    ' shorter than four characters makes Right throw, which lands in the Catch.
                    Me.DScompany.Items.Add(Strings.Right(keyname, Len(keyname) - 4))
                Next

                Dim CURURlstr As String = AddinGlobals.ReadSetting("")
                If CURURlstr <> "" AndAlso Me.DScompany.Items.Contains(CURURlstr) Then
                    Me.DScompany.Text = CURURlstr
                End If
                If CURURlstr = "" OrElse Not Me.DScompany.Items.Contains(CURURlstr) Then
                    Me.DScompany.SelectedIndex = 0
                    CURURlstr = Me.DScompany.Text
                End If

                ' The indexer throws when no key equals "&" plus the selected text, so that case
                ' ends in ReportError with the fields unfilled.
                Dim keyvalue As String = keyData("&" & CURURlstr)
                If keyvalue <> "" Then
                    Dim corpid() As String = ExcelHelper.SplitByDelimiter(keyvalue, "&")
                    Me.DScompany.Text = CURURlstr
                    Me.DSapikey.Text = corpid(0)
                    ' Only as many fields are filled as the record has parts. For example, "k&u"
                    ' sets the key and API URL and leaves the model and page URL boxes unchanged.
                    If UBound(corpid) >= 1 Then Me.DSapiURL.Text = corpid(1)
                    If UBound(corpid) >= 2 Then Me.DSmodel.Text = corpid(2)
                    If UBound(corpid) >= 3 Then Me.DSurl.Text = corpid(3)
                End If
            End If

        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub DSsetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Font = AddinGlobals.GetFormFont(Me)
            LoadModelList()
            Loading = False
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Tag = ""
        AddinGlobals.ShowHelp(Me)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' The company, key, API URL and model are required; the page URL may be empty.
            If Trim(Me.DScompany.Text) = "" Then
                MsgBox("", MsgBoxStyle.Information, "提示")
                Me.DScompany.Focus()
                Exit Sub
            End If
            If Trim(Me.DSapikey.Text) = "" Then
                MsgBox("", MsgBoxStyle.Information, "提示")
                Me.DSapikey.Focus()
                Exit Sub
            End If
            If Trim(Me.DSapiURL.Text) = "" Then
                MsgBox("", MsgBoxStyle.Information, "提示")
                Me.DSapiURL.Focus()
                Exit Sub
            End If
            If Trim(Me.DSmodel.Text) = "" Then
                MsgBox("", MsgBoxStyle.Information, "提示")
                Me.DSmodel.Focus()
                Exit Sub
            End If

            ' An existing record under the same "&"-prefixed name needs a Yes before it is
            ' overwritten.
            If AddinGlobals.ReadSetting("&" & Trim(Me.DScompany.Text)) <> "" Then
                If MsgBox("修改大模型[" & Trim(Me.DScompany.Text) & "]信息 ", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "提示") = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If

            ' The order key, API URL, model, page URL matches the indexes 0 to 3 read back by
            ' LoadModelList and DScompany_SelectedIndexChanged. A field that itself contains '&'
            ' would shift the later parts when the record is split.
            AddinGlobals.SaveSetting("&" & Trim(Me.DScompany.Text), Trim(Me.DSapikey.Text) & "&" & Trim(Me.DSapiURL.Text) & "&" & Trim(Me.DSmodel.Text) & "&" & Trim(Me.DSurl.Text))

            Dim found As Boolean = False
            ' The comparison trims both sides, so a name differing only by surrounding spaces is
            ' not added twice.
            For Each item As Object In Me.DScompany.Items
                If Trim(CStr(item)) = Trim(Me.DScompany.Text) Then
                    found = True
                    Exit For
                End If
            Next
            If Not found Then
                Me.DScompany.Items.Add(Trim(Me.DScompany.Text))
                ' A new name is also added to the DSuse list, which requires Instance to have been
                ' called.
                DSuseSet.DScompany.Items.Add(Trim(Me.DScompany.Text))
            End If

            ' Removes the name from the deleted list so that a saved built-in is listed again. For
            ' example, "A&B&C" with "B" becomes "A&C", and "A&B&C" with "C" becomes "A&B".
            Dim companyvalue As String = AddinGlobals.ReadSetting("百度WenXin软件ID信息")
            If companyvalue <> "" Then
                Dim company As String = Trim(Me.DScompany.Text)
                Dim deletedNames As List(Of String) = ExcelHelper.SplitByDelimiter(companyvalue, "&").ToList()
                deletedNames.RemoveAll(Function(n) n = company)
                companyvalue = String.Join("&", deletedNames)
                AddinGlobals.SaveSetting("百度WenXin软件ID信息", companyvalue)
            End If

            MsgBox("", MsgBoxStyle.Information, "提示")
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Try
            ' The trimmed text is used for setting names, and the untrimmed text for removing the
            ' exact combo item.
            Dim CURRENTkey As String = Me.DScompany.Text.Trim()
            Dim CURRENTtext As String = Me.DScompany.Text
            If CURRENTkey = "" Then
                MsgBox("", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If

            Dim keyData As Dictionary(Of String, String) = GetWZlist()
            If keyData.Keys.Count = 0 OrElse Not keyData.Keys.Contains("&" & CURRENTkey) Then
                MsgBox("没有完成连接百度文心大模型信息的设置", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If

            If MsgBox("" & CURRENTkey & "", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "提示") = MsgBoxResult.Yes Then
                If AddinGlobals.ReadSetting("") = CURRENTkey Then
                    AddinGlobals.TrySaveValue("")
                End If

                ' The name is appended to the deleted-names list. For example, "A" becomes "A&X"
                ' and an empty setting becomes "X".
                If keyData.Keys.Contains("&" & CURRENTkey) AndAlso Not AddinGlobals.SettingExists("&" & CURRENTkey) Then
                    Dim signalLic As String = AddinGlobals.ReadSetting("百度WenXin软件ID信息")
                    Dim values As New List(Of String)
                    If signalLic <> "" Then values = ExcelHelper.SplitByDelimiter(signalLic, "&").ToList()
                    If values.Count <> 0 Then
                        signalLic = signalLic & "&" & CURRENTkey
                    Else
                        signalLic = CURRENTkey
                    End If
                    AddinGlobals.SaveSetting("百度WenXin软件ID信息", signalLic)
                End If

                AddinGlobals.TrySaveValue("&" & CURRENTkey)
                ' Clearing the fields once the list is empty keeps a removed record from staying
                ' on screen.
                Me.DScompany.Items.Remove(CURRENTtext)
                If Me.DScompany.Items.Count = 0 Then
                    Me.DScompany.Text = ""
                    Me.DSapikey.Text = ""
                    Me.DSapiURL.Text = ""
                    Me.DSmodel.Text = ""
                    Me.DSurl.Text = ""
                End If

                ' The same item is removed from the DSuse list only if it is there, since that
                ' list may differ from this one.
                Dim DScompanyvalue As System.Windows.Forms.ComboBox.ObjectCollection = DSuseSet.DScompany.Items
                If DScompanyvalue.Contains(CURRENTtext) Then
                    DScompanyvalue.Remove(CURRENTtext)
                End If
                DScompanyvalue = Nothing

                MsgBox("" & CURRENTkey & "", MsgBoxStyle.Information, "提示")
            End If
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Try
            Dim CURURlstr As String = Trim(Me.DSurl.Text)
            If CURURlstr.ToLower().Contains("") OrElse CURURlstr.ToLower().Contains("") Then
                Process.Start(CURURlstr)
            End If
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            If MsgBox("", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "提示") = MsgBoxResult.Yes Then
                If AddinGlobals.SettingExists("") Then
                    AddinGlobals.SaveSetting("", "")
                End If
                AddinGlobals.TrySaveValue("百度WenXin软件ID信息")

                ' The key is opened writable because matching values are deleted. The names are
                ' taken as an array first, so deleting inside the loop does not disturb the
                ' iteration.
                Dim hkey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(CRYPTPublicLIB, True)
                If hkey IsNot Nothing Then
                    Dim strkeyist() As String = hkey.GetValueNames()
                    For Each valuekey As String In strkeyist
                        If valuekey.Contains("&") Then
                            hkey.DeleteValue(valuekey)
                        End If
                    Next
                    hkey.Close()
                End If

                ' Reloading rebuilds the list from GetWZlist after the '&' registry values are
                ' gone.
                Call LoadModelList()

                ' The DSuse list is rebuilt only when the reloaded list has items; otherwise it is
                ' left as it was.
                If Me.DScompany.Items.Count > 0 Then
                    DSuseSet.DScompany.Items.Clear()
                    For Each item As Object In Me.DScompany.Items
                        DSuseSet.DScompany.Items.Add(CStr(item))
                    Next
                    ' The first item is selected so that the DSuse form shows a valid choice after
                    ' its list is replaced.
                    DSuseSet.DScompany.SelectedIndex = 0
                End If
            End If
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try

    End Sub

    Private Sub DScompany_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DScompany.SelectedIndexChanged
        Try
            Dim DS1 As String
            Dim DSsk() As String
            ' Index changes raised while loading are ignored, because LoadModelList fills the
            ' fields itself.
            If Loading Then Exit Sub

            DS1 = Trim(Me.DScompany.Text)
            If DS1 <> "" Then
                Dim keyData As Dictionary(Of String, String) = GetWZlist()
                If keyData.Keys.Count <> 0 Then
                    ' The loop is a linear search for the key "&" plus the trimmed name; if no key
                    ' matches, the text boxes are left unchanged.
                    For Each item As String In keyData.Keys
                        If item = "&" & DS1 Then
                            Dim keyvalue As String = keyData(item)
                            If keyvalue <> "" Then
                                DSsk = ExcelHelper.SplitByDelimiter(keyvalue, "&")
                                Me.DSapikey.Text = DSsk(0)
                                ' As in LoadModelList, missing trailing parts leave the matching
                                ' boxes with their previous text.
                                If UBound(DSsk) >= 1 Then Me.DSapiURL.Text = DSsk(1)
                                If UBound(DSsk) >= 2 Then Me.DSmodel.Text = DSsk(2)
                                If UBound(DSsk) >= 3 Then Me.DSurl.Text = DSsk(3)
                            End If
                            Exit For
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try

    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        ' Toggles masking of the key box; the masking branch uses '*' and sets the link caption to
        ' show.
        If CStr(Me.DSapikey.PasswordChar) = "" Then
            Me.LinkLabel4.Text = ""
            Me.DSapikey.PasswordChar = ControlChars.NullChar
        Else
            Me.LinkLabel4.Text = "显示"
            Me.DSapikey.PasswordChar = "*"c
        End If
    End Sub

    Private Sub LinkLabel5_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        ' Process.Start hands the address from the resources to the shell's default handler.
        Process.Start(My.Resources.获取秘钥网址)
    End Sub
End Class
End Namespace
