' Sends one user prompt as a streaming JSON chat request over HTTP POST, then reads the reply line
' by line and appends each text fragment to RichTextBox2 as it arrives. The form's
' _cancellationTokenSource field is shared state: it is replaced at the start of each call, and
' its token governs both the send and the read loop. A non-OK status shows a message box and
' returns early. On success, ArrangeControls runs before streaming begins. The Finally block
' always hides PictureBox1, runs HighlightMatches and shows the elapsed time.
Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Text
Imports System.Threading
Imports Newtonsoft.Json.Linq

Namespace EXCEL必备工具箱
    Partial Public Class DSuse
        Inherits Form

        ''' <summary>
        ''' api_key becomes the Bearer token, url is the POST target, model_name fills the "model"
        ''' field and mian_wt is sent as the single user message. As an Async Sub it returns to its
        ''' caller at the first Await, so callers cannot await it.
        ''' </summary>
        Private Async Sub SubmitRequestAsync(api_key As String, url As String, model_name As String, mian_wt As String)
            ' 初始化取消令牌，用于支持强制停止
            _cancellationTokenSource = New CancellationTokenSource()

            ' Start time, read in the Finally block to show how long the whole request took,
            ' including failed or cancelled runs.
            Dim timecount As DateTime = DateTime.Now

            Try
                ' 强制启用 TLS 1.2 协议
                ' .NET Framework 默认可能仅启用了 TLS 1.0/1.1，导致连接现代 AI 接口失败
                ServicePointManager.SecurityProtocol = (ServicePointManager.SecurityProtocol Or SecurityProtocolType.Tls12) And Not (SecurityProtocolType.Ssl3 Or SecurityProtocolType.Tls Or SecurityProtocolType.Tls11)

                Using client As New HttpClient()
                    ' Streamed answers can take a long time, hence a timeout well above the
                    ' default.
                    client.Timeout = TimeSpan.FromMinutes(5)
                    client.DefaultRequestHeaders.Authorization = New AuthenticationHeaderValue("Bearer", api_key)

                    ' 构建请求载荷
                    Dim requestData As New JObject(
                        New JProperty("model", model_name),
                        New JProperty("messages", New JArray(
                            New JObject(
                                New JProperty("role", "user"),
                                New JProperty("content", mian_wt)
                            )
                        )),
                        New JProperty("stream", True)
                    )

                    ' 发送POST请求（使用流式读取）
                    Using request As New HttpRequestMessage(HttpMethod.Post, url)

                        ' The JSON body sets "stream" to true, which makes the server answer with
                        ' a series of "data:" lines instead of one document.
                        request.Content = New StringContent(requestData.ToString(), Encoding.UTF8, "application/json")

                        ' ResponseHeadersRead lets SendAsync return as soon as headers arrive, so
                        ' the body can be consumed incrementally below; the token lets a stop
                        ' request abort the send.
                        Using response As HttpResponseMessage = Await client.SendAsync(request, HttpCompletionOption.ResponseHeadersRead, _cancellationTokenSource.Token)

                            ' Any status other than 200 counts as failure. For example, a 429
                            ' gives the generic segment with code 429 followed by the rate-limit
                            ' segment; a code not listed gets only the generic segment.
                            If response.StatusCode <> HttpStatusCode.OK Then
                                Dim hc_wt As String = "| API调用失败：" & CInt(response.StatusCode).ToString() & "错误 |"

                                Select Case response.StatusCode
                                    Case HttpStatusCode.BadRequest
                                        hc_wt &= "| API调用失败：400请求格式错误 |"
                                    Case HttpStatusCode.Unauthorized
                                        hc_wt &= "| API调用失败：401身份验证失效 |"
                                    Case HttpStatusCode.PaymentRequired
                                        hc_wt &= "| API调用失败：402余额不足 |"
                                    Case CType(422, HttpStatusCode)
                                        hc_wt &= "| API调用失败：422请求参数错误 |"
                                    Case CType(429, HttpStatusCode)
                                        hc_wt &= "| API调用失败：429请求速率达到上限 |"
                                    Case HttpStatusCode.InternalServerError
                                        hc_wt &= "| API调用失败：500服务器内部故障 |"
                                    Case HttpStatusCode.ServiceUnavailable
                                        hc_wt &= "| API调用失败：503服务器负载过高 |"
                                End Select

                                LinkLabel1.Enabled = True
                                btnStart.Enabled = True
                                RichTextBox1.Enabled = True
                                GroupBox2.Enabled = True

                                MsgBox(hc_wt, MsgBoxStyle.Information, "AI弹窗")
                                ' The Finally block still runs after this Return, so the picture
                                ' is hidden and the elapsed time shown.
                                Return
                            End If

                            ' Invoke runs ArrangeControls on the form's UI thread and waits for
                            ' it, and this happens only once the status is known to be OK.
                            Me.Invoke(New MethodInvoker(AddressOf ArrangeControls))

                            ' 开始处理流式响应
                            Using stream As Stream = Await response.Content.ReadAsStreamAsync()
                                Using reader As New StreamReader(stream)

                                    ' The loop ends on a cancellation request, at end of stream,
                                    ' or when the "[DONE]" marker arrives.
                                    While Not _cancellationTokenSource.IsCancellationRequested AndAlso Not reader.EndOfStream

                                        Dim line As String = Await reader.ReadLineAsync()

                                        If Not String.IsNullOrWhiteSpace(line) AndAlso line.StartsWith("data:") Then

                                            ' Drops the five-character prefix and any spaces:
                                            ' "data: {...}" and "data:{...}" become "{...}".
                                            Dim jsonPart As String = line.Substring(5).Trim()

                                            If jsonPart.Length = 0 Then
                                                Continue While
                                            End If

                                            If jsonPart = "[DONE]" Then
                                                Exit While
                                            End If

                                            ' A malformed line makes Parse throw, which leaves the
                                            ' loop and goes to the outer Catch.
                                            Dim chunk As JObject = JObject.Parse(jsonPart)

                                            ' 提取并累加内容
                                            Dim deltaContent As String = chunk("choices")(0)("delta")("content")?.ToString()
                                            ' Chunks whose delta carries no content, such as one
                                            ' holding only a role, are skipped.
                                            If deltaContent Is Nothing Then
                                                Continue While
                                            End If

                                            Try
                                                ' The line count is taken before appending, so
                                                ' scrolling happens only when the fragment added a
                                                ' line: with 3 lines and a delta holding a newline,
                                                ' the count becomes 4 and the caret is scrolled into
                                                ' view.
                                                Dim lineCount As Integer = RichTextBox2.Lines.Count()

                                                ' Both branches append the same way; the Invoke path
                                                ' marshals the update to the control's thread when
                                                ' this code runs elsewhere.
                                                If RichTextBox2.InvokeRequired Then
                                                    RichTextBox2.Invoke(New MethodInvoker(Sub()
                                                                                              RichTextBox2.AppendText(deltaContent)
                                                                                              If RichTextBox2.Lines.Count() > lineCount Then
                                                                                                  RichTextBox2.ScrollToCaret()
                                                                                              End If
                                                                                          End Sub))
                                                Else
                                                    RichTextBox2.AppendText(deltaContent)
                                                    If RichTextBox2.Lines.Count() > lineCount Then
                                                        RichTextBox2.ScrollToCaret()
                                                    End If
                                                End If
                                            Catch ex As Exception
                                            End Try

                                        End If

                                    End While

                                End Using
                            End Using

                        End Using

                    End Using

                End Using

            Catch ee As Exception
                If Not _cancellationTokenSource.IsCancellationRequested Then
                    If Not ErrorToString().ToLower().Contains("") Then
                        AppContext.ErrorReporter.ReportError()
                    End If
                End If
            Finally
                ' Errors here are swallowed so the Finally block never throws out of the Async
                ' Sub.
                Try
                    PictureBox1.Visible = False

                    ' Runs after every outcome, including failure and cancellation, on whatever
                    ' text RichTextBox2 holds by then.
                    HighlightMatches()

                    UsedTimeLabel.Text = "" & Validation.ExcelHelper.FormatDuration(DateTime.Now.Subtract(timecount))
                Catch ex As Exception
                End Try
            End Try
        End Sub

    End Class
End Namespace
