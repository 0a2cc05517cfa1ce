' Handles the form's link and radio-button events and sends text to a web translation service.
' Most handlers wrap their work in Try and pass failures to AddinGlobals.ReportError, and the
' first two handlers return early while _components2 is set. RequestTranslation posts a
' form-encoded body through the shared _webClient. It returns the text found between two markers
' in the UTF-8 reply, or an empty string on empty input or on failure.
Imports System.Net
Imports System.Text
Imports ExcelExport

Namespace EXCEL必备工具箱
    Partial Public Class TranslateForm
        Inherits Form

        '翻译
        Private Sub TranslateLinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
            Dim temp As String
            Try
                If _components2 Then
                    Return
                End If
                ' The handler swaps the texts of the two language boxes, unless ComboBox1 holds
                ' one particular resource string; in that case a message is shown and neither box
                ' changes.
                If ComboBox1.Text = ResourceStrings.StringTable.GetString(68122) Then
                    MsgBox(ResourceStrings.StringTable.GetString(76240), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
                    Return
                End If
                temp = ComboBox2.Text
                ComboBox2.Text = ComboBox1.Text
                ComboBox1.Text = temp
            Catch ex As Exception
                AddinGlobals.ReportError()
            End Try
        End Sub

        Private Sub RadioEngine_CheckedChanged(sender As Object, e As EventArgs)
            Try
                If _components2 Then
                    Return
                End If
                ' Stores an empty string when RadioEngineTwo is checked and a fixed resource
                ' string otherwise.
                AddinGlobals.SaveSetting(ResourceStrings.StringTable.GetString(72266), CStr(IIf(RadioEngineTwo.Checked, "", ResourceStrings.StringTable.GetString(2462))))
            Catch ex As Exception
                AddinGlobals.ReportError()
            End Try
        End Sub

        Private Sub ShowAboutLinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
            MsgBox(ResourceStrings.StringTable.GetString(76282), MsgBoxStyle.Information, ResourceStrings.StringTable.GetString(380))
        End Sub

        Private Sub OpenHomepageLinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
            Try
                Process.Start(ResourceStrings.StringTable.GetString(75608))
            Catch ex As Exception
                AddinGlobals.ReportError()
            End Try
        End Sub

        Private Sub HandleEmptyEvent(sender As Object, e As EventArgs)
        End Sub

        Private Sub OpenHelpLinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
            Try
                Process.Start(ResourceStrings.StringTable.GetString(72934))
            Catch ex As Exception
                AddinGlobals.ReportError()
            End Try
        End Sub

        Private Function RequestTranslation(ByVal langFrom As String, ByVal langTo As String, ByVal sourceText As String, ByVal urlHost As String, ByVal urlPath As String, ByVal appKey As String, ByVal appSign As String) As String
            Dim result As String = ""
            Dim url As String
            Dim postData As String
            Dim postArray() As Byte
            Dim responseArray() As Byte
            Dim responseText As String
            Dim marker As String
            Try
                ' Empty text skips the network call and yields an empty result.
                If sourceText = "" Then
                    Return ""
                End If

                url = ResourceStrings.StringTable.GetString(76756) & urlHost & ResourceStrings.StringTable.GetString(76860) & urlPath
                postData = ResourceStrings.StringTable.GetString(76874) & langFrom & ResourceStrings.StringTable.GetString(76896) & sourceText & ResourceStrings.StringTable.GetString(76912) & langTo & ResourceStrings.StringTable.GetString(76924) & appKey & ResourceStrings.StringTable.GetString(76942) & appSign
                postArray = Encoding.UTF8.GetBytes(postData)

                _webClient.Headers.Add(ResourceStrings.StringTable.GetString(76956), ResourceStrings.StringTable.GetString(76984))
                ' The length header carries the byte count of the UTF-8 body rather than the
                ' character count; the two differ for non-ASCII text.
                _webClient.Headers.Add(ResourceStrings.StringTable.GetString(77054), postArray.Length.ToString())
                responseArray = _webClient.UploadData(url, ResourceStrings.StringTable.GetString(74686), postArray)
                responseText = Encoding.UTF8.GetString(responseArray)

                marker = ResourceStrings.StringTable.GetString(77084)
                InStr(responseText, marker)
                ' Keeps everything after the first start marker. For example, with a 20-character
                ' reply and a 3-character marker found at position 5, Right takes 20-5-3+1 = 13
                ' characters, which begin right after the marker.
                responseText = Strings.Right(responseText, Len(responseText) - InStr(responseText, marker) - Len(marker) + 1)
                marker = ResourceStrings.StringTable.GetString(77138)
                ' Cuts at the first end marker, so only the text between the two markers remains.
                responseText = Strings.Left(responseText, InStr(responseText, marker) - 1)

                result = responseText
            Catch ex As Exception
                ' On any failure, _isBusy is cleared and the function returns the still-empty
                ' result.
                _isBusy = False
                AddinGlobals.ReportError()
            End Try
            Return result
        End Function

    End Class
End Namespace
