' Converts between Excel range objects and address strings, and filters or picks file-system
' paths. GetCellRange splits a string on a separator literal and unions the pieces on a sheet,
' while GetAreaAddresses joins each area's address with the same literal. PickFilePaths runs a
' dialog routine and reads its answer from the shared ExcelHost.SelectionCache, which it clears
' before and after. Failures end in an empty string, Nothing, a message box or ReportError rather
' than a thrown exception.
Imports Microsoft.Office.Interop

Namespace ExcelTools
Partial Module ExcelHelpers

    ''' <summary>
    ''' 根据路径的结尾加以判断，符合条件时返回原路径，否则返回空字符串
    ''' </summary>
    ''' <param name="a">需要判断的路径</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ExtractPathPart(ByVal a As String) As String
        Dim ds As String = LCase(a)
        Dim p As String = ""
        Try
            ' Any exception below leaves p empty, so an error reads the same as a non-matching
            ' path.
            If Left(ExcelHost.ExcelHost.cqLTJPhk7HJ(ds, True), 2) = CStr(GetStringResource(12724)) Then
                ExtractPathPart = ""
                Exit Function
            End If
            ' With this flag a three-character ending (literal 12732) is also accepted; in both
            ' branches the four-character literal 12742 counts at the very end or followed by one
            ' more character, via Left(Right(ds, 5), 4).
            If ExcelHost.ExcelHost.pR5TJmOimAR Then
                If Right(ds, 3) = StringResources.LiteralTable.GetLiteralString(12732) Or Right(ds, 4) = StringResources.LiteralTable.GetLiteralString(12742) Or Left(Right(ds, 5), 4) = StringResources.LiteralTable.GetLiteralString(12742) Then
                    ' Matching uses the lower-cased copy, but the original spelling is returned.
                    p = a
                End If
            Else
                If Right(ds, 4) = StringResources.LiteralTable.GetLiteralString(12742) Or Left(Right(ds, 5), 4) = StringResources.LiteralTable.GetLiteralString(12742) Then
                    p = a
                End If
            End If
        Catch ex As Exception
        End Try
        ExtractPathPart = p
    End Function

    ''' <summary>
    ''' 将某一字串，变为一个对应的Range，如将"A10:C10"变为range("A10:C10")。
    ''' </summary>
    ''' <param name="selfSheet">运算范围所在的Worksheet</param>
    ''' <param name="stringRange">运算的字符串，各地址以分隔符隔开</param>
    ''' <returns>返回该字串所指定的Range</returns>
    ''' <remarks>多个地址时，此Range通过Union合并而成。</remarks>
    Public Function GetCellRange(ByVal selfSheet As Excel.Worksheet, ByVal stringRange As String) As Excel.Range
        Dim tmpString As String
        Dim result As Excel.Range
        Try

            ' Blank input returns Nothing silently; a malformed address throws inside Range and is
            ' shown in the message box below.
            If Trim(stringRange) = "" Then
                GetCellRange = Nothing
                Exit Function
            End If

            ' Appending one separator makes every piece end in one, so each step cuts up to the
            ' first separator and keeps the rest. Trace: "A10:C10<sep>E5" becomes
            ' "A10:C10<sep>E5<sep>", the first Range is A10:C10, the loop unions E5 and the
            ' remainder empties.
            tmpString = stringRange & StringResources.LiteralTable.GetLiteralString(15874)
            result = selfSheet.Range(Left(tmpString, InStr(tmpString, CStr(GetStringResource(15874))) - 1))
            tmpString = Right(tmpString, Len(tmpString) - InStr(tmpString, CStr(GetStringResource(15874))))

            Do While Len(tmpString) > 0
                result = ExcelHost.AddinGlobals.ExcelApp.Union(result, selfSheet.Range(Left(tmpString, InStr(tmpString, StringResources.LiteralTable.GetLiteralString(15874)) - 1)))
                tmpString = Right(tmpString, Len(tmpString) - InStr(tmpString, StringResources.LiteralTable.GetLiteralString(15874)))
            Loop
            GetCellRange = result
        Catch ex As Exception
            '如果有报错，则说明字符串不是一个合法的Excel中Range格式。直接返回nothing而结束
            GetCellRange = Nothing
            MsgBox(ex.Message, MsgBoxStyle.OkOnly)
        End Try
    End Function

    ''' <summary>
    ''' 读取一个Range中各区域的地址
    ''' </summary>
    ''' <param name="operatedRange">所操作的range</param>
    ''' <returns>返回各区域的地址（不含$），以分隔符连接</returns>
    ''' <remarks></remarks>
    Public Function GetAreaAddresses(ByVal operatedRange As Excel.Range) As String
        Dim tmpRes As String
        GetAreaAddresses = ""
        If operatedRange Is Nothing Then Exit Function
        Try

            tmpRes = ""
            For tmpLen As Integer = 1 To operatedRange.Areas.Count
                ' Address(False, False) drops the $ signs, so the result can be passed back to
                ' GetCellRange.
                tmpRes = tmpRes & operatedRange.Areas(tmpLen).Address(False, False, Excel.XlReferenceStyle.xlA1) & StringResources.LiteralTable.GetLiteralString(15874)
            Next
            ' Strips the separator appended after the final area.
            GetAreaAddresses = Left(tmpRes, Len(tmpRes) - 1)

        Catch ex As Exception
            GetAreaAddresses = ""
            MsgBox(ex.Message, MsgBoxStyle.OkOnly)
        End Try
    End Function

    ''' <summary>
    ''' 通过对话框，选择一或多个文档（返回其绝对路径）或文件夹
    ''' </summary>
    ''' <param name="FolderTrue">是否返回文件夹</param>
    ''' <param name="MultiDocumentTrue">是否返回多文件，还是只能选择一个</param>
    ''' <param name="DefaultFloder">默认路径</param>
    ''' <param name="FolderSelectTitle">选择文件夹时的标题</param>
    ''' <param name="MultiDocumentSelect">选择文件时的标题</param>
    ''' <returns>返回list of string</returns>
    ''' <remarks></remarks>
    Public Function PickFilePaths(ByVal FolderTrue As Boolean, ByVal MultiDocumentTrue As Boolean, Optional ByVal DefaultFloder As String = "", Optional ByVal FolderSelectTitle As String = "请选择文件夹：", Optional ByVal MultiDocumentSelect As String = "请选择一个或多个文档") As List(Of String)
        Dim rtnStringCollection As New List(Of String)
        Try

            '为防止对话框连续弹出时保留旧值，先将其清空
            ExcelHost.ExcelHost.SelectionCache = Nothing

            ' CNkZcyRA59 leaves its answer in SelectionCache, which is read only after it returns.
            CNkZcyRA59(FolderTrue, MultiDocumentTrue, False, DefaultFloder, FolderSelectTitle, MultiDocumentSelect)

            ' A cached False, whose type name matches literal 10690, yields Nothing. That differs
            ' from the empty list returned when the cache is Nothing or its member named by
            ' literal 10708, read through CallByName, is 0.
            If TypeName(ExcelHost.ExcelHost.SelectionCache) = StringResources.LiteralTable.GetLiteralString(10690) AndAlso ExcelHost.ExcelHost.SelectionCache = False Then
                '如果没有选择，则可直接退出操作
                rtnStringCollection = Nothing

            ElseIf ExcelHost.ExcelHost.SelectionCache Is Nothing OrElse CallByName(ExcelHost.ExcelHost.SelectionCache, StringResources.LiteralTable.GetLiteralString(10708), CallType.Get) = 0 Then
                '返回一空列表，而一空列表又可以当一空文件夹处理

                rtnStringCollection = New List(Of String)
            Else
                rtnStringCollection.AddRange(CType(ExcelHost.ExcelHost.SelectionCache, IEnumerable(Of String)))
            End If

            ' Clearing again keeps this answer from reaching the next caller.
            ExcelHost.ExcelHost.SelectionCache = Nothing

        Catch ex As Exception
            ' After an error the list is returned as it stood, not as Nothing.
            ExcelHost.ExcelHost.ReportError()
        End Try
        PickFilePaths = rtnStringCollection
    End Function

End Module
End Namespace
