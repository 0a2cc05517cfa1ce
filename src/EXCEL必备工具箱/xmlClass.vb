' Reads sheet names, cell values and picture links straight from an xlsx package opened as a zip
' archive. Each part is extracted by LoadXml into an XmlDocument and queried with the shared
' namespace manager `ns`. GetCellValue keeps the last worksheet document loaded, and builds the
' shared-string and style tables on first use, so repeated reads from one sheet skip reparsing.
' Dispose drops those caches. Failures go to AppContext.ErrorReporter, and the method returns an
' empty or Nothing result instead of throwing.
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Xml
Imports Ionic.Zip

Namespace EXCEL必备工具箱
Public Class xmlClass
    Dim zipDoc As ZipFile '关联的ZIP类
    Dim IsWorkNameLike As String '已载入的工作表名称
    Dim xmlDoc As XmlDocument '关联的XML
    Dim ns As XmlNamespaceManager '命名空间
    Dim ValueNode As XmlNode '提取的值所在的节点
    Dim ExcelSheet As String() '共享字符串
    Dim WorkBookSheet As String() '各单元格样式对应的数字格式ID
    Dim SheetRelDic As Dictionary(Of String, String) '数字格式ID与格式代码的对照
    ''' <summary>
    ''' Drops only the cached XML, tables and node references; zipDoc is not touched here, so the
    ''' same instance can read again and will reload everything it needs.
    ''' </summary>
    Public Sub Dispose()
        Try
            ValueNode = Nothing
            ns = Nothing
            ExcelSheet = Nothing
            WorkBookSheet = Nothing
            SheetRelDic = Nothing
            ' An empty name makes the next GetCellValue create a fresh XmlDocument and reload the
            ' sheet part.
            IsWorkNameLike = ""
            xmlDoc = Nothing
        Catch ex As Exception
            AppContext.ErrorReporter.ReportError()
        End Try
    End Sub
    '获取工作表各ID对应的名称
    Public Function GetSheetNameDic(Optional IsOnlyWorkSheet As Boolean = True) As Dictionary(Of String, String)
        ' Works in two passes: first keys each relationship Target from workbook.xml.rels to its
        ' id value, then walks the workbook's sheet elements and replaces each matching value with
        ' a derived name, or removes the entry. A duplicate Target overwrites the earlier entry.
        Dim SheetDic As New Dictionary(Of String, String)
        Dim Result As String = ""
        Try
            '获取工作表关系
            Dim OneXml As New XmlDocument
            LoadXml(OneXml, zipDoc, "xl/_rels/workbook.xml.rels")
            ' If no node matches, ValueNode is Nothing and reading ChildNodes throws; the catch
            ' below then returns whatever the dictionary already holds.
            ValueNode = OneXml.SelectSingleNode("Relationship", ns)
            For Each c As XmlNode In ValueNode.ChildNodes
                For Each d As XmlAttribute In c.Attributes
                    If d.Name.ToUpper = "rId*" OrElse d.Name.ToUpper Like "rId*" Then
                        SheetDic(c.Attributes.GetNamedItem("Target").Value) = d.Value
                    End If
                Next
            Next

            LoadXml(OneXml, zipDoc, "xl/workbook.xml")
            ValueNode = OneXml.SelectSingleNode("sheets", ns)
            For Each c As XmlNode In ValueNode.ChildNodes
                If c.Attributes.GetNamedItem("id") IsNot Nothing Then
                    Result = c.Attributes.GetNamedItem("id").Value
                    ' Counts down so that removing the current key at the Remove call cannot shift
                    ' keys still to be visited; every change is followed by Exit For.
                    For k As Integer = SheetDic.Keys.Count - 1 To 0 Step -1
                        Dim SheetKey As String = SheetDic.Keys(k)
                        If SheetDic(SheetKey) = Result Then
                            If c.Attributes.GetNamedItem("Target") Is Nothing Then Exit For
                            Result = c.Attributes.GetNamedItem("Target").Value
                            ' With IsOnlyWorkSheet, an entry whose Target lacks the "工作表" prefix
                            ' is removed, and a matching one keeps the name with every occurrence
                            ' of the prefix stripped, e.g. "工作表Sheet1" becomes "Sheet1".
                            If IsOnlyWorkSheet Then
                                If Result.StartsWith("工作表") Then
                                    SheetDic(SheetKey) = Replace(Result, "工作表", "")
                                    Exit For
                                End If
                                SheetDic.Remove(SheetKey)
                                Exit For
                            End If
                            ' InStr is 1-based and gives 0 when "_x" is absent, so Right then
                            ' keeps the whole string; for "ab_xcd" it gives 3 and Right(…, 3)
                            ' keeps "xcd".
                            Dim tempI As Integer = InStr(Result, "_x")
                            SheetDic(SheetKey) = Right(Result, Len(Result) - tempI)
                            Exit For
                        End If
                    Next
                End If
            Next
            OneXml = Nothing
        Catch ex As Exception
            AppContext.ErrorReporter.ReportError()
        End Try
        ' Returned even after an error, so callers may receive a partial map.
        Return SheetDic
    End Function
    '获取工作表的图片XML
    Public Function GetDrawingXMLfileDic() As Dictionary(Of String, String)
        ' Maps each key from GetSheetNameDic(True) to a drawing file name, built from that sheet's
        ' rels part; only the first Relationship node found is used, with "drawings/" removed from
        ' its Target.
        Dim DrawingDic As New Dictionary(Of String, String)
        Dim Result As String = ""
        Try
            Dim tempDic As Dictionary(Of String, String) = GetSheetNameDic(True)
            Dim xmlDoc2 As New XmlDocument
            Dim tempIn As String = ""
            For Each tmpStr As String In tempDic.Keys
                tempIn = "xl/worksheets/_rels/" & tempDic(tmpStr) & ".rels"
                ' Sheets without a rels part are skipped, so a missing key means no drawing was
                ' found for that sheet.
                If zipDoc.EntryFileNames.Contains(tempIn) Then
                    LoadXml(xmlDoc2, zipDoc, tempIn)
                    ValueNode = xmlDoc2.SelectSingleNode("Relationship", ns)
                    If ValueNode IsNot Nothing AndAlso ValueNode.Attributes.GetNamedItem("Target") IsNot Nothing Then
                        Result = ValueNode.Attributes.GetNamedItem("Target").Value
                        DrawingDic(tmpStr) = Replace(Result, "drawings/", "")
                    End If
                End If
            Next
            xmlDoc2 = Nothing
        Catch ex As Exception
            AppContext.ErrorReporter.ReportError()
        End Try
        Return DrawingDic
    End Function
    ''' <summary>
    ''' Returns Nothing when the shared-strings part is absent or has no si items; otherwise array
    ''' index j holds the text of the j-th si, which is the number a cell of type "s" stores in its
    ''' v element.
    ''' </summary>
    Private Function GetSharedStringItem() As String()
        Dim tmpArray As String() = Nothing
        Dim tmpStr As String = "xl/sharedStrings.xml"
        Try
            If Not zipDoc.ContainsEntry(tmpStr) Then Return tmpArray
            Dim xmlNode0 As XmlNode = Nothing
            Dim xmlNodes As XmlNodeList = Nothing
            Dim tNode As XmlNode = Nothing
            Dim ItemText As String = ""
            Dim xmlDoc2 As New XmlDocument
            LoadXml(xmlDoc2, zipDoc, tmpStr)
            Dim siNodes As XmlNodeList = xmlDoc2.SelectNodes("si", ns)
            If siNodes.Count > 0 Then
                ReDim tmpArray(siNodes.Count - 1)
                For j As Integer = 0 To siNodes.Count - 1
                    xmlNode0 = siNodes(j)
                    ItemText = ""
                    ' A rich-text item has r runs, and their t texts are joined in order; a plain
                    ' item has a single t directly under si.
                    xmlNodes = xmlNode0.SelectNodes("r", ns)
                    If xmlNodes.Count <= 0 Then
                        tNode = xmlNode0.SelectSingleNode("t", ns)
                        If tNode IsNot Nothing Then
                            ItemText = GetSharedStringItemText(tNode.InnerText)
                        End If
                    Else
                        For Each rNode As XmlNode In xmlNodes
                            tNode = rNode.SelectSingleNode("t", ns)
                            If tNode IsNot Nothing Then
                                ItemText = ItemText & GetSharedStringItemText(tNode.InnerText)
                            End If
                        Next
                    End If
                    tmpArray(j) = ItemText
                Next
                '完成将共享字符串保存到数组中
            End If
            xmlDoc2 = Nothing
        Catch ex As Exception
            AppContext.ErrorReporter.ReportError()
        End Try
        Return tmpArray
    End Function
    ''' <summary>
    ''' Decodes 7-character escape sequences in cell text. Regex matches give candidate positions;
    ''' those that are escaped themselves are kept literal, and each remaining one is replaced by
    ''' one character while the text between sequences is copied unchanged.
    ''' </summary>
    Private Function GetSharedStringItemText(Text As String) As String
        Dim Result As String = ""
        Dim tmpStr As String = Text
        Dim Pos As Integer
        Dim CodePos As List(Of Integer)
        Dim SkipPos As List(Of Integer)
        Dim ItemText As String
        Dim CodeStr As String
        Dim Reg As Regex
        Try
            If Text = "" Then Return Result
            If Text.Contains("") Then
                tmpStr = Replace(Text, "", "")
            End If
            Pos = 0
            Reg = New Regex("")
            CodePos = New List(Of Integer)
            SkipPos = New List(Of Integer)
            For Each Mc As Match In Reg.Matches(tmpStr)
                ' Match.Index is 0-based; +1 turns it into the 1-based position Mid expects.
                Pos = Mc.Index + 1
                If Pos > 6 Then
                    If Mid(tmpStr, Pos - 6, 6) = "" Then
                        SkipPos.Add(Pos)
                    ElseIf SkipPos.Count > 0 AndAlso Pos - 7 = SkipPos(SkipPos.Count - 1) Then
                        SkipPos.Add(Pos)
                    Else
                        CodePos.Add(Pos)
                    End If
                Else
                    CodePos.Add(Pos)
                End If
            Next
            ItemText = ""
            CodeStr = ""
            If CodePos.Count > 0 Then
                For i As Integer = 0 To CodePos.Count - 1
                    If i = 0 Then
                        ItemText = Mid(tmpStr, 1, CodePos(0) - 1)
                    Else
                        ' Copies the gap between the previous sequence's end and this one: with
                        ' CodePos {3, 12} the second piece starts at 3+7=10 and is 12-10=2
                        ' characters long.
                        ItemText = ItemText & Mid(tmpStr, CodePos(i - 1) + 7, CodePos(i) - (CodePos(i - 1) + 7))
                    End If
                    CodeStr = Mid(tmpStr, CodePos(i), 7)
                    ' Characters 3 to 6 of the 7-character run are the code that CInt and ChrW
                    ' turn into a single character.
                    CodeStr = Mid(CodeStr, 3, 4)
                    CodeStr = CStr(ChrW(CInt("" & CodeStr)))
                    ItemText = ItemText & CodeStr
                Next
                ' The last sequence ends at CodePos+6, so with length 20 and last position 12 the
                ' test is 20 > 18 and the final 2 characters are appended.
                If Len(tmpStr) > CodePos(CodePos.Count - 1) - 1 + 7 Then
                    ItemText = ItemText & Right(tmpStr, Len(tmpStr) - (CodePos(CodePos.Count - 1) - 1 + 7))
                End If
            Else
                ItemText = tmpStr
            End If
            Result = ItemText
        Catch ex As Exception
            ' On any error Result is still empty, so the caller gets "" rather than partly decoded
            ' text.
            AppContext.ErrorReporter.ReportError()
        End Try
        Return Result
    End Function
    ''' <summary>
    ''' Fills SheetRelDic with custom format codes keyed by numFmtId, then returns an array whose
    ''' index is the xf position, i.e. a cell's s attribute, holding that style's numFmtId; an xf
    ''' without numFmtId leaves its slot Nothing.
    ''' </summary>
    Private Function GetCellXfd() As String()
        Dim tmpArray As String() = Nothing
        Dim tmpStr As String = "xl/styles.xml"
        Try
            If Not zipDoc.ContainsEntry(tmpStr) Then Return tmpArray
            Dim xmlNodes As XmlNodeList
            Dim xmlDoc2 As New XmlDocument
            LoadXml(xmlDoc2, zipDoc, tmpStr)
            xmlNodes = xmlDoc2.SelectNodes("cellXfs", ns)
            For Each tmpNode As XmlNode In xmlNodes
                ValueNode = tmpNode
                If ValueNode.Attributes.GetNamedItem("numFmtId") IsNot Nothing Then
                    If ValueNode.Attributes.GetNamedItem("") IsNot Nothing Then
                        ' A repeated numFmtId overwrites the earlier code, so the last one read
                        ' wins.
                        SheetRelDic(ValueNode.Attributes.GetNamedItem("numFmtId").Value) = ValueNode.Attributes.GetNamedItem("").Value
                    End If
                End If
            Next
            xmlNodes = xmlDoc2.SelectNodes("xf", ns)
            If xmlNodes.Count > 0 Then
                ReDim tmpArray(xmlNodes.Count - 1)
                For j As Integer = 0 To xmlNodes.Count - 1
                    If xmlNodes(j).Attributes.GetNamedItem("numFmtId") IsNot Nothing Then
                        tmpArray(j) = xmlNodes(j).Attributes.GetNamedItem("numFmtId").Value
                    End If
                Next
            End If
            xmlDoc2 = Nothing
        Catch ex As Exception
            AppContext.ErrorReporter.ReportError()
        End Try
        Return tmpArray
    End Function
    Public Function GetValue(xmlSheetName As String, Address As String) As Object
        Return GetCellValue(xmlSheetName, Address)
    End Function
    Public Function GetValue(xmlSheetName As String, CellRow As Integer, CellCol As Integer) As Object
        Dim Result As Object = Nothing
        Dim Address As String = ""
        Try
            ' Row and column are 1-based; zero or negative values return Nothing without touching
            ' the package.
            If CellRow <= 0 OrElse CellCol <= 0 Then Return Result
            ' Builds the same address form the one-argument overload takes: column letters
            ' followed by the row number.
            Address = Validation.ExcelHelper.ColumnIndexToLetters(CellCol) & CStr(CellRow)
            Result = GetCellValue(xmlSheetName, Address)
        Catch ex As Exception
            AppContext.ErrorReporter.ReportError()
        End Try
        Return Result
    End Function
    '获取某工作表中单元格内容
    Private Function GetCellValue(a As String, b As String) As Object
        Dim c As Object = Nothing
        Dim str As String = ""
        Dim RowNo As String = ""
        Dim StyleID As String = ""
        Dim CellType As String = ""
        Dim value0 As String = ""
        Dim tNode As XmlNode = Nothing
        Dim isNode As XmlNode = Nothing
        Dim FmtID As Integer = 0
        Dim FmtCode As String = ""
        Try
            If a = "" Then Return c
            b = Trim(b)
            b = b.ToUpper
            If b = "" Then Return c
            If b.Contains("") Then
                b = Replace(b, "", "")
            End If
            If IsWorkNameLike = "" Then xmlDoc = New XmlDocument
            ' The sheet document is reparsed only when the requested sheet differs from the cached
            ' one.
            If a <> IsWorkNameLike Then
                str = "" & a
                If Not zipDoc.ContainsEntry(str) Then Return c
                If Not LoadXml(xmlDoc, zipDoc, str) Then
                    ' Clearing the cached name after a failed load makes the next call start from
                    ' a new document instead of trusting a half-loaded one.
                    IsWorkNameLike = ""
                    Return c
                End If
                IsWorkNameLike = a
            End If
            '取出地址中的行号
            RowNo = ""
            ' Keeps only the digits of the address, so "B12" gives row "12"; the full address is
            ' still used in the query below.
            For i As Integer = 1 To Len(b)
                If IsNumeric(Mid(b, i, 1)) Then
                    RowNo = RowNo & Mid(b, i, 1)
                End If
            Next
            If RowNo = "" Then Return c
            ValueNode = xmlDoc.SelectSingleNode("" & RowNo & "" & b & """]", ns)
            If ValueNode Is Nothing Then Return c
            StyleID = ""
            If ValueNode.Attributes.GetNamedItem("s") IsNot Nothing Then
                StyleID = ValueNode.Attributes.GetNamedItem("s").Value
            End If
            CellType = ""
            If ValueNode.Attributes.GetNamedItem("t") IsNot Nothing Then
                CellType = ValueNode.Attributes.GetNamedItem("t").Value
            End If
            value0 = ""
            tNode = ValueNode.SelectSingleNode("v", ns)
            If tNode IsNot Nothing Then
                ' Even the raw v text goes through escape decoding before it is interpreted.
                value0 = GetSharedStringItemText(tNode.InnerText)
            ElseIf CellType <> "inlineStr" Then
                ' A cell with no v that is not an inline string has no value, so the result is
                ' Nothing.
                Return c
            End If
            tNode = Nothing
            FmtID = -1
            Select Case CellType
                Case "s"
                    '如果是共享字符串
                    If ExcelSheet Is Nothing Then ExcelSheet = GetSharedStringItem()
                    ' A bad index or a missing shared-string table is swallowed here, leaving the
                    ' result Nothing.
                    Try
                        c = ExcelSheet(CInt(Val(value0)))
                    Catch ex As Exception
                    End Try
                Case "b" '如果是bool型
                    ' Only 1 and 0 map to True and False; other numbers leave Nothing, and
                    ' non-numeric text throws into the outer handler.
                    If CDbl(value0) = 1 Then c = True
                    If CDbl(value0) = 0 Then c = False
                Case "inlineStr"
                    '如果是字符型
                    isNode = ValueNode.SelectSingleNode("is", ns)
                    ' An inline-string cell without an is element returns "" rather than Nothing.
                    If isNode Is Nothing Then Return ""
                    ' InnerText of is joins every nested t, so rich inline runs come back as one
                    ' string.
                    c = GetSharedStringItemText(isNode.InnerText)
                Case ""
                    c = value0
                Case ""
                    value0 = Replace(value0, "", "")
                    value0 = Replace(value0, "", "_x")
                    Try
                        c = CDate(value0)
                    Catch ex As Exception
                    End Try
                Case ""
                    c = value0
                Case Else
                    '如果是数字
                    If IsNumeric(value0) Then
                        ' Without a style index the value is read as a plain number.
                        If StyleID = "" Then
                            c = Val(value0)
                        Else
                            If WorkBookSheet Is Nothing Then WorkBookSheet = GetCellXfd()
                            ' The style index selects the numFmtId: s="3" reads WorkBookSheet(3);
                            ' an index past the array throws and the outer handler returns
                            ' Nothing.
                            FmtID = CInt(Val(WorkBookSheet(CInt(Val(StyleID)))))
                            Select Case FmtID
                                ' The built-in ID ranges are split here: 0–4, 9–13 and 37–40 are
                                ' numeric, 14–22 and 45–47 are date/time, and 49 is text kept as
                                ' the string.
                                Case 0 To 4, 9 To 13, 37 To 40
                                    c = Val(value0)
                                Case 14 To 22, 45 To 47
                                    '对于日期/时间
                                    Try
                                        ' The value is an OLE Automation date serial, so 1.5 gives
                                        ' noon on the day after the OLE base date; a value outside
                                        ' the allowed range falls back to the number.
                                        c = DateTime.FromOADate(CDbl(value0))
                                    Catch ex As Exception
                                        c = Val(value0)
                                    End Try
                                Case 49
                                    c = value0
                                Case Else
                                    '自定义数字格式
                                    If SheetRelDic.Keys.Contains(CStr(FmtID)) Then
                                        FmtCode = SheetRelDic(CStr(FmtID))
                                        If FmtCode.Contains("") OrElse FmtCode.Contains("") OrElse FmtCode.Contains("") OrElse FmtCode.Contains("") OrElse FmtCode.Contains("") Then
                                            Try
                                                c = DateTime.FromOADate(CDbl(value0))
                                            Catch ex As Exception
                                                c = Val(value0)
                                            End Try
                                        ElseIf FmtCode.Contains("0") OrElse FmtCode.Contains("") Then
                                            c = Val(value0)
                                        Else
                                            c = value0
                                        End If
                                    Else
                                        c = value0
                                    End If
                            End Select
                        End If
                    Else
                        ' Non-numeric text in an untyped cell is returned unchanged.
                        c = value0
                    End If
            End Select
        Catch ex As Exception
            AppContext.ErrorReporter.ReportError()
        End Try
        Return c
    End Function
    '获取工作表图片所在的ID和文件名的对照关系
    Public Function GetPicNameFromXML(xmlDrawingFileName As String, ID As String) As String
        Dim PicName As String = ""
        Dim str As String = "xl/drawings/_rels/" & xmlDrawingFileName & ".rels"
        Try
            If zipDoc.EntryFileNames.Contains(str) Then
                Dim xmlDoc2 As New XmlDocument
                LoadXml(xmlDoc2, zipDoc, str)
                ValueNode = xmlDoc2.SelectSingleNode("Relationship[@Id=""" & ID & """]", ns)
                If ValueNode IsNot Nothing Then
                    If ValueNode.Attributes.GetNamedItem("Type") IsNot Nothing Then
                        If ValueNode.Attributes.GetNamedItem("Type").Value = "" Then
                            If ValueNode.Attributes.GetNamedItem("Target") IsNot Nothing Then
                                PicName = Replace(ValueNode.Attributes.GetNamedItem("Target").Value, "/xl/drawings/", "")
                            End If
                        End If
                    End If
                End If
                xmlDoc2 = Nothing
            End If
        Catch ex As Exception
            AppContext.ErrorReporter.ReportError()
        End Try
        Return PicName
    End Function
    ''' <summary>
    ''' Maps a built-in numFmtId to its format code over the same ID ranges GetCellValue checks; any
    ''' unlisted ID yields "".
    ''' </summary>
    Private Function GetNumFmtCode(a As Integer) As String
        Dim i As String = ""
        Try
            Select Case a
                Case 0
                    i = ""
                Case 1
                    i = "0"
                Case 2
                    i = "0.00"
                Case 3
                    i = "#,##0"
                Case 4
                    i = "#,##0.00"
                Case 5
                    i = ""
                Case 6
                    i = ""
                Case 7
                    i = ""
                Case 8
                    i = ""
                Case 9
                    i = "0%"
                Case 10
                    i = "0.00%"
                Case 11
                    i = "0.00E+00"
                Case 12
                    i = ""
                Case 13
                    i = ""
                Case 14
                    i = "m/d/yyyy" '默认情况下日期格式
                Case 15
                    i = "d-mmm-yy"
                Case 16
                    i = "d-mmm"
                Case 17
                    i = "mmm-yy"
                Case 18
                    i = "h:mm"
                Case 19
                    i = "h:mm:ss"
                Case 20
                    i = "h:mm"
                Case 21
                    i = "h:mm:ss"
                Case 22
                    i = "m/d/yyyy h:mm"
                Case 37
                    i = "#,##0_);(#,##0)"
                Case 38
                    i = "#,##0_);(#,##0)"
                Case 39
                    i = "#,##0.00_);(#,##0.00)"
                Case 40
                    i = "#,##0.00_);(#,##0.00)"
                Case 45
                    i = "mm:ss"
                Case 46
                    i = "h:mm:ss"
                Case 47
                    i = "yyyy/m/d h:mm"
                Case 48
                    i = "##0.0E+0"
                Case 49
                    i = ""
                Case Else
                    i = ""
            End Select
        Catch ex As Exception
            AppContext.ErrorReporter.ReportError()
        End Try
        Return i
    End Function
    ''' <summary>
    ''' Extracts one zip entry into memory, decodes it as UTF-8 and parses it into Doc, replacing
    ''' that document's previous content. Any exception, such as a missing entry or malformed XML,
    ''' is reported and ends the load.
    ''' </summary>
    Shared Function LoadXml(ByRef Doc As XmlDocument, ByRef Zip As ZipFile, ByRef XmlFileInZip As String) As Boolean
        Try
            Dim s0 As MemoryStream = New MemoryStream
            '打开压缩包内的文件，并放入内存
            Zip(XmlFileInZip).Extract(s0)
            Dim tmpstr As String = Encoding.UTF8.GetString(s0.ToArray())
            ' When the declaration is not at position 1, the text before it is dropped: with
            ' "<?xml" found at 2, Right keeps all but the first character. At 1, or when no
            ' declaration exists, the text is left as is.
            If InStr(tmpstr, "<?xml") > 1 Then
                tmpstr = Right(tmpstr, Len(tmpstr) - (InStr(tmpstr, "<?xml") - 1))
            End If
            Doc.LoadXml(Trim(tmpstr))
            s0.Close()
        Catch ex As Exception
            AppContext.ErrorReporter.ReportError()
            Return False
        End Try
        ' This returns True when the load succeeded and False when it failed. Failures are
        ' also reported through the ErrorReporter.
        Return True
    End Function

End Class
End Namespace
