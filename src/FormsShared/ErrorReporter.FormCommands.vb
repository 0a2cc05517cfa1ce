' ErrorReporter members that only this file holds: InitializeForm, which runs the add-in globals' InitializeForm
' at a form's Load (AppContext.ErrorReporter.InitializeForm(Me)), and SendMail.
Namespace ExcelExport
    Partial Public NotInheritable Class ErrorReporter
        ''' <summary>
        ''' Run at Load: the form's icon and layout (AddinGlobals.InitializeForm).
        ''' </summary>
        Public Shared Sub InitializeForm(ByVal F As Form)
            AddinGlobals.InitializeForm(F)
        End Sub

        ''' <summary>
        ''' Sends one mail through the SMTP account saved by the mail setup (MailSetup): server,
        ''' port, SSL, user, password (as EncodeValue stored it), sender address and name, HTML
        ''' body unless switched off. Returns "" when sent, else the error text.
        ''' </summary>
        Public Shared Function SendMail(ByVal subject As String, ByVal body As String, ByVal mailTo As String, ByVal mailCc As String, ByVal attachment As String, ByVal bcc As String) As String
            Try
                Dim S = Function(id As Integer) AddinGlobals.ReadSetting(ResourceStrings.StringTable.GetString(id))
                Dim password As String = System.Text.Encoding.UTF8.GetString(Convert.FromBase64String(S(498022)))
                Using message As New System.Net.Mail.MailMessage()
                    message.From = New System.Net.Mail.MailAddress(S(497970), S(497996))
                    If mailTo <> "" Then message.To.Add(mailTo.Replace(";", ","))
                    If mailCc <> "" Then message.CC.Add(mailCc.Replace(";", ","))
                    If bcc <> "" Then message.Bcc.Add(bcc.Replace(";", ","))
                    message.Subject = subject
                    message.Body = body
                    message.IsBodyHtml = S(80292) = ""
                    If attachment <> "" AndAlso IO.File.Exists(attachment) Then message.Attachments.Add(New System.Net.Mail.Attachment(attachment))
                    Using client As New System.Net.Mail.SmtpClient(S(497900), CInt(Val(S(496524))))
                        client.EnableSsl = S(496620) <> ""
                        client.Credentials = New System.Net.NetworkCredential(S(497924), password)
                        client.Send(message)
                    End Using
                End Using
                Return ""
            Catch ex As Exception
                Return ex.Message
            End Try
        End Function
    End Class
End Namespace
