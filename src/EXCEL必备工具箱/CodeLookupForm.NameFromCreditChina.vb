' Looks up a unified social credit code for an organisation name and shows it on the form. The
' name comes from the name box, which can be filled from Excel's active cell. LookupCompanyCode
' clears the code box and calls GetXYDM, which trims the name and tries one source before falling
' back to another. Get机构名称From信用中国 sends one GET to the Credit China search API and reads a gzip,
' deflate or plain UTF-8 body. The two text boxes are the only state the button handlers share.
Imports System.IO
Imports System.IO.Compression
Imports System.Net
Imports System.Text.RegularExpressions

Namespace EXCEL必备工具箱
Partial Public Class CodeLookupForm
    Inherits System.Windows.Forms.Form

    Public WithEvents CompanyNameTextBox As System.Windows.Forms.TextBox
    Public WithEvents CodeTextBox As System.Windows.Forms.TextBox

#Region "获取机构名称"
    ''' <summary>
    ''' 访问信用中国官网查询代码信息
    ''' </summary>
    ''' <param name="JGDM">搜索入口,搜索值和返回信息对应方式不一定是完全匹配的</param>
    Public Function Get机构名称From信用中国(JGDM As String) As String
        ' The result starts empty, so short input or any swallowed exception returns an empty
        ' string.
        Get机构名称From信用中国 = ""
        Dim dtStartTime As DateTime
        Dim request As HttpWebRequest
        Dim response As HttpWebResponse = Nothing
        Dim reader As StreamReader
        Dim address As String
        Try
            ' VB's Len returns 0 for Nothing, so a null code also skips the request.
            If Len(JGDM) >= 1 Then
                '读时间戳
                dtStartTime = New DateTime(1970, 1, 1, 0, 0, 0) 'UTC
                '统一社会信用代码，末尾为utc时间戳
                address = "https://public.creditchina.gov.cn/private-api/catalogSearchHome?searchState=2&scenes=defaultScenario&tableName=credit_xyzx_tyshxydm&searchValue=" & Uri.EscapeDataString(JGDM) & "&t=" & (DateTime.UtcNow - dtStartTime).TotalMilliseconds
                request = CType(WebRequest.Create(address), HttpWebRequest)
                request.Headers.Add("Accept-Encoding", "gzip, deflate")
                request.Headers.Add("Accept-Language", "zh-CN,zh;q=0.9")
                request.Headers.Add("Cookie", "sincity=true")
                request.Headers.Add("Origin", "http://search.ccgp.gov.cn")
                request.Headers.Add("Referer", "http://search.ccgp.gov.cn/bxsearch?searchtype=1&bidSort=0&buyerName=&projectId=&pinMu=0&bidType=7&dbselect=bidx&kw=%E5%AF%BC%E7%83%AD%E5%B1%82&start_time=2018%3A04%3A23&end_time=2019%3A04%3A23&timeType=6&displayZone=&agentName=&zoneId=")
                request.Headers.Add("X-Requested-With", "XMLHttpRequest")
                request.Method = "GET"
                request.UserAgent = "Mozilla/5.0 (Windows NT 6.3; WOW64) AppleWebKit/537.36 (KHTML, like Gecko) Chrome/58.0.3029.81 Safari/537.36 SE 2.X MetaSr 1.0"
                request.Accept = "application/json, text/plain, */*"
                response = CType(request.GetResponse(), HttpWebResponse)
                Dim ms As String = ""
                ' The request asks for gzip or deflate, so the body is decompressed here according
                ' to Content-Encoding before it is read as UTF-8.
                If response.ContentEncoding.ToLower.Contains("gzip") Then
                    Dim gzip As New GZipStream(response.GetResponseStream(), CompressionMode.Decompress) '使用gzip，则新建G对象，接下你懂的
                    reader = New StreamReader(gzip, System.Text.Encoding.UTF8)
                    ms = reader.ReadToEnd
                    reader.Close()
                    gzip.Close()
                ElseIf response.ContentEncoding.ToLower.Contains("deflate") Then
                    Dim deflate As New DeflateStream(response.GetResponseStream(), CompressionMode.Decompress)
                    reader = New StreamReader(deflate, System.Text.Encoding.UTF8)
                    ms = reader.ReadToEnd
                    reader.Close()
                    deflate.Close()
                Else
                    reader = New StreamReader(response.GetResponseStream, System.Text.Encoding.UTF8)
                    ms = reader.ReadToEnd
                    reader.Close()
                End If
                response.Close()
                '解析内容
                Get机构名称From信用中国 = New Regex("").Match(ms).Groups(0).ToString
            End If
        Catch ex As Exception
        Finally
            ' This closes the response when an exception is thrown before the explicit Close
            ' above.
            If response IsNot Nothing Then response.Close()
        End Try
    End Function
#End Region

#Region "按钮"

    Private Sub OnFormShown(sender As Object, e As EventArgs)
        Me.Activate()
    End Sub

    Private Sub OnCloseClick(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub FillNameFromActiveCell(sender As Object, e As EventArgs)
        Try
            ' With no workbook open there is no active cell to read, so the handler stops early.
            If ExcelExport.AddinGlobals.ExcelApp.Workbooks.Count = 0 Then Exit Sub
            CompanyNameTextBox.Text = CStr(ExcelExport.AddinGlobals.ExcelApp.ActiveCell.Value)
        Catch ex As Exception
            AddinGlobals.ReportError()
        End Try
    End Sub

#End Region

#Region "查询信用代码"
    Private Sub LookupCompanyCode(sender As Object, e As EventArgs)
        Try
            Dim MC As String = CompanyNameTextBox.Text
            ' The old code is cleared first, so a failed or empty lookup never leaves a stale
            ' result showing.
            CodeTextBox.Text = ""
            ' Only an exactly empty box is rejected here; whitespace-only input passes and GetXYDM
            ' trims it to empty.
            If MC = "" Then '值为空则提示并退出
                MsgBox("请输入机构名称", MsgBoxStyle.Information, "提示")
                Exit Sub
            Else
                CodeTextBox.Text = GetXYDM(MC)
            End If
        Catch ex As Exception
            AppContext.ErrorReporter.ReportError()
        End Try
    End Sub

#Region "Parse"
    Public Function GetXYDM(JGMC As String) As String '查统一信用代码
        Dim JGDM As String = "" '查机构代码
        ' Trimming first means "  " becomes "" and returns at once without any lookup.
        JGMC = Trim(JGMC)
        If JGMC = "" Then Return ""

        Try
            ' Get机构代码From企查查 is tried first, and Get机构代码From信用中国 runs only when that returns an
            ' empty string. An exception is reported, and whatever JGDM held at that point is
            ' returned.
            JGDM = Get机构代码From企查查(JGMC)
            If JGDM = "" Then
                JGDM = Get机构代码From信用中国(JGMC)
            End If
        Catch ex As Exception
            AppContext.ErrorReporter.ReportError()
        End Try
        Return JGDM
    End Function
#End Region

#End Region
End Class
End Namespace
