' Runs the form's translation and language-picker logic. Translate builds a GET-style request
' address from resource strings, the two language codes and the text, then cuts the answer out of
' the response body between a marker and a terminator. The selection handlers keep ComboBox1 and
' ComboBox2 consistent with the chosen engine radio button and persist choices through
' AddinGlobals.SaveSetting. Every handler returns early while _components2 converts to True.
Imports System.IO
Imports System.Net

Namespace EXCEL必备工具箱
Partial Public Class TranslateForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns "" for empty text and for any failure; otherwise the substring found after the
    ''' marker and before the terminator.
    ''' </summary>
    Private Function Translate(ByVal SrcLang As String, ByVal DstLang As String, ByVal text As String) As String
        Dim result As String
        Dim index01 As Integer
        Dim request As HttpWebRequest
        result = ""
        Try
            If text = "" Then Return ""

            ' The address is plain concatenation, so SrcLang, DstLang and text appear in it
            ' exactly as passed.
            request = WebRequest.Create(ResourceStrings.StringTable.GetString(75460) & SrcLang & DirectCast(GetResourceString(75538), String) & DstLang & ResourceStrings.StringTable.GetString(75564) & text)

            ' Each Bind call pairs a resource string with a DialogRequestSetter selector on the
            ' same request, before GetResponse is called.
            DialogRequestSetter.Bind(request, ResourceStrings.StringTable.GetString(75608), DialogRequestSetter.Method)
            DialogRequestSetter.Bind(request, ResourceStrings.StringTable.GetString(73606), DialogRequestSetter.ContentType)
            DialogRequestSetter.Bind(request, DirectCast(GetResourceString(75674), String), DialogRequestSetter.UserAgent)
            DialogRequestSetter.Bind(request, ResourceStrings.StringTable.GetString(75726), DialogRequestSetter.Accept)
            DialogRequestSetter.Bind(request, ResourceStrings.StringTable.GetString(73596), DialogRequestSetter.Referer)

            Try
                Using response As HttpWebResponse = request.GetResponse()
                    Using sr01 As New StreamReader(response.GetResponseStream()) '获取内容
                        Dim str01 As String = sr01.ReadToEnd
                        Dim marker As String
                        marker = DirectCast(GetResourceString(76000), String)
                        '处理字符串
                        If str01 <> "" Then
                            index01 = InStr(str01, marker)
                            If index01 > 0 Then
                                ' Keeps everything after the marker. Example: body "abcMKxyz|"
                                ' with marker "MK" gives index 4, so Right takes 9-4-2+1 = 4
                                ' chars, "xyz|".
                                str01 = Strings.Right(str01, Len(str01) - index01 - Len(marker) + 1)
                                ' Takes the text before the first terminator, "xyz" in the
                                ' example. If the terminator is missing, InStr returns 0, Left
                                ' gets -1 and throws, which lands in the inner Catch.
                                result = Strings.Left(str01, InStr(str01, ResourceStrings.StringTable.GetString(75330)) - 1)
                            End If
                        End If
                    End Using
                End Using
            Catch ex As Exception
                ' Failures after the request is built clear _isBusy and report; earlier failures
                ' only reach the outer ClearErrorState.
                _isBusy = False
                ExcelExport.AddinGlobals.ReportError()
            End Try
        Catch ex As Exception
            Call ClearErrorState()
        End Try
        Translate = result
    End Function

    ''' <summary>
    ''' The four link handlers differ only in the resource string passed to Bribevan_IE;
    ''' OpenSecondLink reports errors where the others clear them.
    ''' </summary>
    Private Sub OpenFirstLink(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Try
            Call Bribevan_IE(DirectCast(GetResourceString(74110), String))
        Catch ex As Exception
            Call ClearErrorState()
        End Try
    End Sub

    Private Sub OpenSecondLink(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Try
            Call Bribevan_IE(ResourceStrings.StringTable.GetString(76064))
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub OpenThirdLink(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Try
            Call Bribevan_IE(DirectCast(GetResourceString(76114), String))
        Catch ex As Exception
            Call ClearErrorState()
        End Try
    End Sub

    Private Sub OpenFourthLink(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Try
            Call Bribevan_IE(DirectCast(GetResourceString(76172), String))
        Catch ex As Exception
            Call ClearErrorState()
        End Try
    End Sub

    Private Sub HandleFormLoad(ByVal sender As Object, ByVal e As System.EventArgs)
        ThrowError(Me)
    End Sub

    Private Sub HandleFormShown(ByVal sender As Object, ByVal e As System.EventArgs)
        MethodCaller.Bind(Me, MethodCaller.Close)
    End Sub

    Private Sub HandleLanguageSelection(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If CBool(_components2) Then Exit Sub
            ' With RadioYouDao checked, a source other than the 70350 value forces the target to
            ' that value, so at least one side always holds it.
            If RadioYouDao.Checked = True Then
                If ComboBox1.Text <> ResourceStrings.StringTable.GetString(70350) Then
                    If ComboBox2.Text <> DirectCast(GetResourceString(70350), String) Then
                        ComboBox2.Text = ResourceStrings.StringTable.GetString(70350)
                    End If
                End If
            End If
            ' Passes the new source text to ShowMessage under a fixed resource key.
            Call ShowMessage(ResourceStrings.StringTable.GetString(72292), ComboBox1.Text)
        Catch ex As Exception
            Call ClearErrorState()
        End Try
    End Sub

    Private Sub HandleEngineChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If CBool(_components2) Then Exit Sub
            ' Mirror of HandleLanguageSelection: a target other than the 70350 value forces the
            ' source to it.
            If RadioYouDao.Checked = True Then
                If ComboBox2.Text <> ResourceStrings.StringTable.GetString(70350) Then
                    If ComboBox1.Text <> ResourceStrings.StringTable.GetString(70350) Then
                        ComboBox1.Text = DirectCast(GetResourceString(70350), String)
                    End If
                End If
            End If
            ' The target text is saved even when RadioYouDao is not checked.
            ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(72330), ComboBox2.Text)
        Catch ex As Exception
            Call ClearErrorState()
        End Try
    End Sub

    Private Sub PopulateLanguageBoxes(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim targetText As String
        Try
            If CBool(_components2) Then Exit Sub
            Dim sourceText As String
            sourceText = ComboBox1.Text
            targetText = ComboBox2.Text
            ' Radio buttons map to dictionaries as written: RadioYouDao uses _bingOptions and
            ' RadioBing uses _baiduLanguages. If none is checked, _currentLanguages keeps its
            ' previous dictionary.
            If RadioGoogle.Checked = True Then
                _currentLanguages = _googleLanguages
            End If
            If RadioYouDao.Checked = True Then
                _currentLanguages = _bingOptions
            End If
            If RadioBing.Checked = True Then
                _currentLanguages = _baiduLanguages
            End If
            ComboBox1.Items.Clear()
            ComboBox1.Items.AddRange(_currentLanguages.Keys.ToArray())
            ComboBox2.Items.Clear()
            ComboBox2.Items.AddRange(_currentLanguages.Keys.ToArray())
            ' ComboBox2 alone gets one extra entry, so it is never empty after refilling.
            ComboBox2.Items.Add(GetResourceString(68122))
            ' Earlier selections survive an engine switch only when the new key list still
            ' contains them; otherwise index 0 is chosen, which throws for an empty ComboBox1 and
            ' is swallowed by the Catch.
            If ComboBox1.Items.Contains(sourceText) Then
                ComboBox1.Text = sourceText
            Else
                ComboBox1.SelectedIndex = 0
            End If
            If ComboBox2.Items.Contains(targetText) Then
                ComboBox2.Text = targetText
            Else
                ComboBox2.SelectedIndex = 0
            End If
            ' Reads a property of the sender by name through late binding and saves its value as
            ' text.
            ExcelExport.AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(72244), CStr(CallByName(sender, ResourceStrings.StringTable.GetString(8238), CallType.Get)))
        Catch ex As Exception
            Call ClearErrorState()
        End Try
    End Sub

End Class
End Namespace
