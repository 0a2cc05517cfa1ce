' Looks up an organization's name from a remote web service by its code, using two HTTP requests
' made in a fixed order. The first request fetches a fixed page only to capture a token from one
' of its response headers. The second request sends the code in its URL and in one header, and
' sends that token back as a cookie. The reply body is decompressed if needed, then cut down to
' the name by locating text markers.
Imports System.IO
Imports System.IO.Compression
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions

Namespace EXCEL必备工具箱
    Partial Public Class CodeLookupForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Returns an empty string on any failure, because every exception is caught without being
        ''' reported. Possible failures include network errors, a missing response header, or an end
        ''' marker that is not in the page.
        ''' </summary>
        Public Function Get机构名称From企查查(ByVal JGDM As String) As String
            Dim nameStr As String = ""
            Dim keyWord As String = JGDM
            Dim response As HttpWebResponse = Nothing

            Try
                ' 先访问站点以取得会话 Cookie
                Dim request1 As HttpWebRequest = DirectCast(WebRequest.Create(ResourceStrings.StringTable.GetString(96758)), HttpWebRequest)
                ' Header names and values come from string resources. The second request repeats
                ' the same resource ids, so both requests present the same client identity.
                With request1
                    .Headers(ResourceStrings.StringTable.GetString(96800)) = ResourceStrings.StringTable.GetString(96822)
                    .Headers(ResourceStrings.StringTable.GetString(96954)) = ResourceStrings.StringTable.GetString(96990)
                    .Headers(ResourceStrings.StringTable.GetString(96998)) = DirectCast(LookupString(97032), String)
                    .Headers(ResourceStrings.StringTable.GetString(97070)) = ResourceStrings.StringTable.GetString(97104)
                    .Headers(ResourceStrings.StringTable.GetString(97136)) = DirectCast(LookupString(97166), String)
                    .UserAgent = ResourceStrings.StringTable.GetString(73828)
                    .Accept = ResourceStrings.StringTable.GetString(97186)
                End With
                response = DirectCast(request1.GetResponse(), HttpWebResponse)

                Dim setCookie As String = response.Headers(ResourceStrings.StringTable.GetString(97420))
                ' Groups(0) is the whole regex match, not a capture group. If the header is
                ' absent, setCookie is Nothing and Match throws, so the method ends with an empty
                ' result.
                Dim tokenValue As String = New Regex(ResourceStrings.StringTable.GetString(97444)).Match(setCookie).Groups(0).Value
                response.Close()

                ' 用取得的 Cookie 按代码查询
                Dim request2 As HttpWebRequest = DirectCast(WebRequest.Create(DirectCast(LookupString(97488), String) & keyWord), HttpWebRequest)
                With request2
                    .Headers(ResourceStrings.StringTable.GetString(96800)) = ResourceStrings.StringTable.GetString(96822)
                    .Headers(ResourceStrings.StringTable.GetString(96954)) = ResourceStrings.StringTable.GetString(96990)
                    .Headers(ResourceStrings.StringTable.GetString(96998)) = ResourceStrings.StringTable.GetString(97032)
                    .Headers(DirectCast(LookupString(97070), String)) = DirectCast(LookupString(97104), String)
                    .Headers(ResourceStrings.StringTable.GetString(97136)) = ResourceStrings.StringTable.GetString(97166)
                    .UserAgent = DirectCast(LookupString(73828), String)
                    .Accept = ResourceStrings.StringTable.GetString(97186)
                    .Headers(ResourceStrings.StringTable.GetString(97562)) = ResourceStrings.StringTable.GetString(97584)
                    .Headers(ResourceStrings.StringTable.GetString(97610)) = ResourceStrings.StringTable.GetString(97626)
                    ' This header's value also ends with the code, so the second request refers
                    ' back to a page that is built from the same code.
                    .Headers(DirectCast(LookupString(97640), String)) = DirectCast(LookupString(97652), String) & keyWord
                    .Headers(ResourceStrings.StringTable.GetString(97688)) = DirectCast(LookupString(64858), String)
                    .Headers(ResourceStrings.StringTable.GetString(97742)) = ResourceStrings.StringTable.GetString(97774)
                    .Headers(ResourceStrings.StringTable.GetString(97786)) = ResourceStrings.StringTable.GetString(97818)
                    .Headers(DirectCast(LookupString(97838), String)) = ResourceStrings.StringTable.GetString(97870)
                    .Headers(DirectCast(LookupString(97878), String)) = ResourceStrings.StringTable.GetString(97910)
                End With

                ' The token from the first response is sent back as a named cookie. It is scoped
                ' by the path and domain given as its third and fourth arguments.
                Dim cookies As New CookieCollection
                cookies.Add(New Cookie(DirectCast(LookupString(97930), String), tokenValue, ResourceStrings.StringTable.GetString(12594), ResourceStrings.StringTable.GetString(97946)))
                request2.CookieContainer = New CookieContainer
                request2.CookieContainer.Add(cookies)

                response = DirectCast(request2.GetResponse(), HttpWebResponse)

                Dim content As String
                ' The decoder is chosen from the Content-Encoding header, checked
                ' case-insensitively and by substring. If neither compression marker matches, the
                ' body is read as plain UTF-8.
                If response.ContentEncoding.ToLower().Contains(DirectCast(LookupString(97964), String)) Then
                    Dim gZipStream As New GZipStream(response.GetResponseStream(), CompressionMode.Decompress)
                    Dim reader As New StreamReader(gZipStream, Encoding.UTF8)
                    content = reader.ReadToEnd()
                    reader.Close()
                    gZipStream.Close()
                ElseIf response.ContentEncoding.ToLower().Contains(ResourceStrings.StringTable.GetString(97976)) Then
                    Dim deflateStream As New DeflateStream(response.GetResponseStream(), CompressionMode.Decompress)
                    Dim reader As New StreamReader(deflateStream, Encoding.UTF8)
                    content = reader.ReadToEnd()
                    reader.Close()
                    deflateStream.Close()
                Else
                    Dim reader As New StreamReader(response.GetResponseStream(), Encoding.UTF8)
                    content = reader.ReadToEnd()
                    reader.Close()
                End If
                response.Close()

                ' 从结果页中截取机构名称
                content = Strings.Right(content, Len(content) - InStr(content, ResourceStrings.StringTable.GetString(97994)) + 1)
                ' This keeps only the text before the end marker. If that marker is missing, InStr
                ' returns 0, so Left gets -1 and throws. The catch then leaves the result empty.
                content = Strings.Left(content, InStr(content, DirectCast(LookupString(98042), String)) - 1)
                ' InStrRev finds the last occurrence of this marker in the cut text, so the name
                ' is taken from the last block before the end marker.
                content = Strings.Right(content, Len(content) - InStrRev(content, ResourceStrings.StringTable.GetString(98068)) + 1)
                ' This keeps the text after the marker's first character. For example, with a
                ' length of 10 and the marker at position 4, Right keeps 6 characters, which are
                ' positions 5 through 10.
                content = Strings.Right(content, Len(content) - InStr(content, ResourceStrings.StringTable.GetString(26838)))
                nameStr = content
            Catch ex As Exception
            Finally
                ' Finally closes whichever response is still held, which covers requests that fail
                ' partway through.
                If response IsNot Nothing Then response.Close()
            End Try

            Return nameStr
        End Function
    End Class
End Namespace
