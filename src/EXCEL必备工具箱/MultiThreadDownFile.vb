Imports System.Net
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates

Namespace EXCEL必备工具箱
''' <summary>
''' 多线程下载中的单个文件下载类
''' </summary>
Partial Public Class MultiThreadDownFile
    ''' <summary>
    ''' Down creates a new WebClient on every call and attaches the completion handler itself with
    ''' AddHandler.
    ''' </summary>
    WithEvents myWebclient As WebClient
    Public Url, File As String
    Public Finished As Boolean = False
    '下载失败时记录下来下载未成功的文件地址
    Public ErrUri As String
    '图片所在的网页网址，防盗链功能用到这个，这样一来，Headers就是Ref引用网里的Image是在一个网上的，
    '因为防盗链功能是只能从另外一个网的网址上引用。
    Public 图片所在网页的网址 As String
    Public Cookie As String
    Public CustomHeaderName, CustomHeaderText As String
    ''' <summary>
    ''' The empty defaults matter because Down adds each optional header only when its field is not
    ''' "".
    ''' </summary>
    Public Sub New()
        ErrUri = ""
        图片所在网页的网址 = ""
        Cookie = ""
        CustomHeaderName = ""
        CustomHeaderText = ""
    End Sub
    Public Sub Down()
        Try
            myWebclient = New WebClient
            AddHandler myWebclient.DownloadFileCompleted, AddressOf myWebclient_DownloadFileCompleted
            '有时候图片所在网址会错，然后不能下载，加个这个也不行，才想起来，这样加的网址是图片所在的网址，然后就可以下载了，而不能加图片所在的网页的网图片的网址，而要图片所在的网页
            If Me.图片所在网页的网址 <> "" Then myWebclient.Headers.Add(HttpRequestHeader.Referer, Me.图片所在网页的网址)
            If Me.Cookie <> "" Then myWebclient.Headers.Add(HttpRequestHeader.Cookie, Me.Cookie)
            ' This header's name and value come from the resource string table, and it is sent on
            ' every request.
            myWebclient.Headers.Add(ResourceStrings.StringTable.GetString(55756), ResourceStrings.StringTable.GetString(209316))
            ' CustomHeaderText is sent only when CustomHeaderName is not empty.
            If Me.CustomHeaderName <> "" Then myWebclient.Headers.Add(Me.CustomHeaderName, Me.CustomHeaderText)
            '.NET Framework 不同的TLS版本及其API, 通过更改值可以强制使用不同版本的TLS、SSL或其他安全协议.NET Framework, 不安全但是必须要这样可以避免ssl/tls 安全通道的发送失败.
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Ssl3 Or SecurityProtocolType.Tls Or SecurityProtocolType.Tls11 Or SecurityProtocolType.Tls12
            '证书有效性检查
            Try
                ServicePointManager.ServerCertificateValidationCallback = New RemoteCertificateValidationCallback(AddressOf ValidateServerCertificate)
            Catch ex As Exception
            End Try
            ' DownloadFileAsync returns at once, so this catch only sees errors raised while
            ' starting, such as a malformed Url; errors during the transfer surface later.
            myWebclient.DownloadFileAsync(New System.Uri(Me.Url), Me.File)
        Catch ex As Exception
            ' A non-empty ErrUri together with Finished = True marks a download that failed to
            ' start.
            ErrUri = Me.Url
            Finished = True
        End Try
    End Sub
    ''' <summary>
    ''' 检查ssl安全证书.
    ''' </summary>
    Private Function ValidateServerCertificate(ByVal sender As Object, ByVal certificate As X509Certificate, ByVal chain As X509Chain, ByVal sslPolicyErrors As SslPolicyErrors) As Boolean
        ' A certificate is accepted only when the SSL policy check reported no errors.
        Return sslPolicyErrors = SslPolicyErrors.None
    End Function

End Class
End Namespace
