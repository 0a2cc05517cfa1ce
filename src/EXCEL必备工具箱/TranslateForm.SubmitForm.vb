' Sends text to a web translation endpoint through HTTP form posts and returns the response text
' after light trimming. SubmitForm gets a millisecond timestamp from JSgettime and builds a salt
' and hash from it. It posts them with the text as form fields built by GetPostArgs. The shared
' _cookieJar is seeded once by a page request, and later calls only refresh its timestamp cookie.
Imports System.IO
Imports System.Net

Namespace EXCEL必备工具箱
    Partial Public Class TranslateForm
        Inherits Form

        ''' <summary>
        ''' Returns "" for blank input, and also when an exception is thrown before rs is assigned,
        ''' because the Catch swallows every exception.
        ''' </summary>
        Private Function SubmitForm(toLang As String, fromLang As String, text As String) As String
            Dim rs As String = ""
            Try

                text = Trim(text)
                If text = "" Then
                    Return ""
                End If

                Dim rnd As Random = New Random()
                ' The same timestamp o is used for a cookie value, the salt prefix and a form
                ' field, so all three match within one call.
                Dim o As String = CStr(JSgettime(Now))

                ' _cookieJar persists across calls, so the page fetch and the two added cookies
                ' happen only while the jar is empty.
                If _cookieJar.Count = 0 Then
                    Dim homeRequest As HttpWebRequest = WebRequest.Create(CStr(GetResourceString(73542)))
                    homeRequest.Method = StringResources.StringResources.GetString(73596)
                    homeRequest.UserAgent = CStr(GetResourceString(73606))
                    homeRequest.AllowAutoRedirect = True
                    homeRequest.Accept = CStr(GetResourceString(73828))
                    homeRequest.CookieContainer = _cookieJar
                    ' The response is closed at once; only the cookies it leaves in _cookieJar are
                    ' used.
                    homeRequest.GetResponse().Close()

                    Dim maxValue As Double = Convert.ToDouble(Integer.MaxValue)
                    Dim fn As Double = rnd.NextDouble()
                    ' The random fraction is formatted, parsed back and scaled by
                    ' Integer.MaxValue; a formatted fraction of 0.5 gives 1073741823.5.
                    Dim randomValue As String = CStr(maxValue * CDbl(fn.ToString(CStr(GetResourceString(73924)))))
                    _cookieJar.Add(New Cookie(CStr(GetResourceString(73948)), randomValue, StringResources.StringResources.GetString(12594), CStr(GetResourceString(74004))))
                    _cookieJar.Add(New Cookie(StringResources.StringResources.GetString(74030), o, CStr(GetResourceString(12594)), StringResources.StringResources.GetString(74074)))
                Else
                    ' Only cookies the jar returns for this URI are updated.
                    For Each sessionCookie As Cookie In _cookieJar.GetCookies(New Uri(CStr(GetResourceString(74110))))
                        If sessionCookie.Name = StringResources.StringResources.GetString(74030) Then
                            sessionCookie.Value = o
                        End If
                    Next
                End If

                Dim browserHash As String = ExcelHelper.ComputeHash(CStr(GetResourceString(74162)), StringResources.StringResources.GetString(56184), False)
                ' rnd.Next(0, 9) excludes 9, so one digit from 0 to 8 is appended; o = "12345" and
                ' digit 7 give salt "123457".
                Dim salt As String = o & CStr(rnd.Next(0, 9))
                ' The hash covers the trimmed text and the same salt sent below, so text must not
                ' change between here and the form fields.
                Dim x As String = ExcelHelper.ComputeHash(StringResources.StringResources.GetString(74368) & text & salt & CStr(GetResourceString(74396)), StringResources.StringResources.GetString(56184), False)

                Dim request As HttpWebRequest = WebRequest.Create(StringResources.StringResources.GetString(74442))
                request.Referer = StringResources.StringResources.GetString(73542)
                request.UserAgent = CStr(GetResourceString(73606))
                request.ContentType = StringResources.StringResources.GetString(74586)
                request.Accept = StringResources.StringResources.GetString(73828)
                request.Method = StringResources.StringResources.GetString(74686)
                request.AllowAutoRedirect = True
                request.CookieContainer = _cookieJar

                Dim dict As Dictionary(Of String, String) = New Dictionary(Of String, String)
                dict(StringResources.StringResources.GetString(74698)) = text
                dict(CStr(GetResourceString(74704))) = toLang
                dict(StringResources.StringResources.GetString(71478)) = fromLang
                dict(StringResources.StringResources.GetString(74716)) = CStr(GetResourceString(74742))
                dict(CStr(GetResourceString(74754))) = StringResources.StringResources.GetString(74368)
                dict(StringResources.StringResources.GetString(74770)) = salt
                dict(StringResources.StringResources.GetString(74782)) = x
                dict(StringResources.StringResources.GetString(74794)) = o
                dict(CStr(GetResourceString(74804))) = browserHash
                dict(CStr(GetResourceString(74812))) = StringResources.StringResources.GetString(74830)
                dict(CStr(GetResourceString(74842))) = StringResources.StringResources.GetString(74860)
                dict(StringResources.StringResources.GetString(74870)) = CStr(GetResourceString(74888))
                dict(StringResources.StringResources.GetString(14832)) = StringResources.StringResources.GetString(74910)

                ' The body must be written and the writer closed before GetResponse sends the
                ' request.
                Dim writer As StreamWriter = New StreamWriter(request.GetRequestStream)
                Dim postDataStr As String = GetPostArgs(dict)
                writer.Write(postDataStr)
                writer.Flush()
                writer.Close()

                Dim response As HttpWebResponse = request.GetResponse
                Using reader As StreamReader = New StreamReader(response.GetResponseStream)
                    rs = reader.ReadToEnd()
                End Using
                response.Close()

                ' When the first marker is present, everything from the end marker onward is cut
                ' and another substring removed. Without the end marker the full response is kept.
                ' Without the first marker, a fixed resource string replaces the response.
                If "" <> rs Then
                    If rs.Contains(StringResources.StringResources.GetString(74942)) Then
                        Dim endPos As Integer = InStr(rs, StringResources.StringResources.GetString(74990), CompareMethod.Binary)
                        If endPos > 0 Then
                            rs = Mid(rs, 1, endPos - 1)
                            If "" <> rs Then
                                rs = Replace(rs, StringResources.StringResources.GetString(75010), "")
                            End If
                        End If
                    Else
                        rs = CStr(GetResourceString(74976))
                    End If
                End If
            Catch ex As Exception
            End Try
            Return rs
        End Function



        ''' <summary>
        ''' Joins pairs in dictionary enumeration order as "&amp;key=value" and then drops the
        ''' leading "&amp;". For example, {a:1, b:2} becomes "a=1&amp;b=2", and an empty dictionary
        ''' gives "". Keys and values are used as given.
        ''' </summary>
        Function GetPostArgs(dict As Dictionary(Of String, String)) As String
            Dim rs As String = ""
            For Each item As KeyValuePair(Of String, String) In dict
                rs = rs + "&" + item.Key + "=" + item.Value
            Next
            If "" <> rs Then
                rs = Strings.Right(rs, Len(rs) - 1)

            End If
            Return rs
        End Function

        ''' <summary>
        ''' Returns the milliseconds from a reference date parsed from a resource string to D
        ''' converted to UTC. Ticks are 100 ns, so there are 10,000 per millisecond: one second
        ''' later is 10,000,000 ticks, which gives 1000.
        ''' </summary>
        Function JSgettime(D As DateTime) As Long
            Dim dt As DateTime = D.ToUniversalTime()
            Dim ticks As Long = dt.Ticks
            dt = CDate(CStr(GetResourceString(75078)))
            ' The division gives a Double, which CLng rounds to the nearest whole number.
            Return CLng((ticks - dt.Ticks) / 10 ^ 4)
        End Function
    End Class
End Namespace
