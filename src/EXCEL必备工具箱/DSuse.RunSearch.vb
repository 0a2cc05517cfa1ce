' Runs the query window's start and VBA-option handlers and keeps the history and favorite files
' up to date. RunSearch reads the settings dictionary, looks up the three-part entry for the
' company in DScompany, and opens the setup form if the entry is missing or incomplete. Otherwise
' it checks the input, saves it to the settings and the history file, and locks the input
' controls. It then passes the three trimmed values and the text to SubmitRequestAsync.
' _cancellationTokenSource is replaced on every run, and RunSearch's catch block reads it to
' decide whether to report an error.
Imports System.IO
Imports System.Text
Imports System.Threading

Namespace EXCEL必备工具箱
    Partial Public Class DSuse
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Does nothing once _isReady is set. If the VBA option is off, a Yes answer turns it on
        ''' and a No leaves it off. The setting is then saved as an empty string when the option is
        ''' on, or as the value at index 2462 when it is off.
        ''' </summary>
        Private Sub HandleProcessClick(sender As Object, e As EventArgs)
            If _isReady Then
                Exit Sub
            End If

            If Not chkUseVBA.Checked Then
                If MsgBox(StringResources.StringResources.GetString(6980), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, GetObjectFromIndex(380)) = MsgBoxResult.Yes Then
                    chkUseVBA.Checked = True
                Else
                    chkUseVBA.Checked = False
                End If
            End If

            AddinGlobals.SaveSetting(StringResources.StringResources.GetString(6960), CStr(IIf(chkUseVBA.Checked, "", GetObjectFromIndex(2462))))
        End Sub

        Private Sub RunSearch(sender As Object, e As EventArgs)
            Dim needSetup As Boolean
            Dim inputText As String
            Dim settingText As String
            Dim parts As String()
            Dim dict As Dictionary(Of String, String)
            Dim fn As String
            Dim firstValue As String = ""
            Dim secondValue As String
            Dim thirdValue As String

            Try
                secondValue = ""
                thirdValue = ""
                ' A new token source is made for every run, so the catch below judges cancellation
                ' against this run only.
                _cancellationTokenSource = New CancellationTokenSource
                dict = DSsetup.GetWZlist() ' ← 每次都重新取得字典
                needSetup = False

                ' Setup is needed when the dictionary is empty, when it has no key made of the
                ' resource prefix and the company text, or when that key's value is empty.
                If dict.Keys.Count = 0 Then
                    needSetup = True
                ElseIf Not dict.Keys.Contains(CStr(GetObjectFromIndex(4394)) & DScompany.Text) Then
                    needSetup = True
                Else
                    settingText = dict(StringResources.StringResources.GetString(4394) & DScompany.Text)
                    If settingText = "" Then
                        needSetup = True
                    Else
                        ' The stored value is split on the same prefix string and must yield at
                        ' least three segments. Each empty segment adds its own resource message
                        ' to fn. For example, if segments 0 and 2 are blank, fn becomes text 7118
                        ' followed by text 7212.
                        parts = Split(settingText, StringResources.StringResources.GetString(4394))
                        fn = ""
                        If Trim(parts(0)) = "" Then
                            fn = StringResources.StringResources.GetString(7118)
                        End If
                        If Trim(parts(1)) = "" Then
                            fn = fn & StringResources.StringResources.GetString(7184)
                        End If
                        If Trim(parts(2)) = "" Then
                            fn = fn & StringResources.StringResources.GetString(7212)
                        End If

                        If fn <> "" Then
                            needSetup = True
                            MsgBox(fn & StringResources.StringResources.GetString(7236), MsgBoxStyle.Information, StringResources.StringResources.GetString(380))
                        Else
                            firstValue = Trim(parts(0))
                            secondValue = Trim(parts(1))
                            thirdValue = Trim(parts(2))
                        End If
                    End If
                End If

                ' When setup is needed, the setup form is shown and no request is sent.
                If needSetup Then
                    ShowSetup(Me, Nothing)
                    Exit Sub
                End If

                inputText = RichTextBox1.Text
                If Trim(inputText) = "" Then
                    MsgBox(GetObjectFromIndex(7254), MsgBoxStyle.Information, StringResources.StringResources.GetString(380))
                    Exit Sub
                End If

                ' In VBA mode, text whose upper-case form lacks the marker string gets the prefix
                ' added. The box is updated so the user sees the text that is actually sent.
                If chkUseVBA.Checked Then
                    If Not inputText.ToUpper().Contains(CStr(GetObjectFromIndex(7314))) Then
                        inputText = CStr(GetObjectFromIndex(7332)) & inputText
                        RichTextBox1.Text = inputText
                    End If
                End If

                AppContext.ErrorReporter.SaveSetting(CStr(GetObjectFromIndex(6928)), inputText)
                AddToHistoryFavorite(inputText, CStr(GetObjectFromIndex(1596)))

                ' The controls are locked so another run can't be started or the input edited
                ' while the request is pending.
                LinkLabel1.Enabled = False
                btnStart.Enabled = False
                RichTextBox1.Enabled = False
                GroupBox2.Enabled = False

                ' Open history and favorite windows are closed, and any error raised while closing
                ' is ignored.
                If DShistoryForm IsNot Nothing Then
                    If Not DShistoryForm.IsDisposed Then
                        Try
                            DShistoryForm.Close()
                        Catch ex As Exception
                        End Try
                    End If
                End If

                If DSFavoriteForm IsNot Nothing Then
                    If Not DSFavoriteForm.IsDisposed Then
                        Try
                            DSFavoriteForm.Close()
                        Catch ex As Exception
                        End Try
                    End If
                End If

                SubmitRequestAsync(firstValue, secondValue, thirdValue, inputText)
            Catch ex As Exception
                ' Errors are reported only if the run was not cancelled and Err.Description does
                ' not contain the resource text at index 7352.
                If Not _cancellationTokenSource.IsCancellationRequested Then
                    If Not Err.Description.Contains(CStr(GetObjectFromIndex(7352))) Then
                        AppContext.ErrorReporter.ReportError()
                    End If
                End If
            End Try
        End Sub

        ''' <summary>
        ''' Moves Question to the front of the list file and drops older copies of it and empty
        ''' pieces. With separator S and a file holding aSbScS, adding b writes bSaScS. Any I/O
        ''' error is ignored.
        ''' </summary>
        Public Shared Sub AddToHistoryFavorite(Question As String, fn As String)
            Dim separator As String
            Dim content As String
            Dim rest As String
            Dim lines As String()
            Dim lastIndex As Integer
            Dim index As Integer
            Dim filePath As String

            Try
                If Question.Trim() = "" Then
                    Exit Sub
                End If

                filePath = Environ(StringResources.StringResources.GetString(388)) & StringResources.StringResources.GetString(400) & fn
                separator = StringResources.StringResources.GetString(1046)
                content = ""
                rest = ""

                If File.Exists(filePath) Then
                    content = File.ReadAllText(filePath, Encoding.GetEncoding(CStr(GetObjectFromIndex(1274))))
                    If content <> "" Then
                        lines = Split(content, separator)
                        ' Only pieces 0 through 200 are scanned, so at most 201 older entries stay
                        ' behind the new one.
                        lastIndex = Math.Min(UBound(lines, 1), 200)
                        For index = 0 To lastIndex
                            If lines(index) <> Question AndAlso lines(index) <> "" Then
                                rest = rest & lines(index) & separator
                            End If
                        Next
                    End If
                End If

                File.WriteAllText(filePath, Question & separator & rest, Encoding.GetEncoding(StringResources.StringResources.GetString(1274)))
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Brings the form to the front when this handler runs.
        ''' </summary>
        Private Sub OnFormLoad2(sender As Object, e As EventArgs)
            Me.Activate()
        End Sub
    End Class
End Namespace
