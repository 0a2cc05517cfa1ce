' Stand-in for Excel (Microsoft.Office.Interop.Excel): the XML Spreadsheet 2003 format, written by
' Range.Value(xlRangeValueXMLSpreadsheet) and read by Workbooks.Open/OpenXML and by Worksheet.Paste (clipboard format "XML Spreadsheet").
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports System.Xml.Linq

Namespace Microsoft.Office.Interop.Excel

    Friend Module XmlSpreadsheet
        Public Const ClipboardFormat As String = "XML Spreadsheet"
        Private ReadOnly SS As XNamespace = "urn:schemas-microsoft-com:office:spreadsheet"
        Private ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture

        ' The range's first area as a one-sheet workbook: values, formulas (R1C1), merges and basic styles.
        Public Function Write(rng As Range) As String
            Dim ws = rng.Sheet, a = rng.A
            Dim styles As New List(Of String)
            Dim table As New XElement(SS + "Table", New XAttribute(SS + "ExpandedColumnCount", a.Cols), New XAttribute(SS + "ExpandedRowCount", a.Rows))
            Dim lastRow = a.R1 - 1
            For i = a.R1 To a.R2
                Dim row As New XElement(SS + "Row")
                Dim lastCol = a.C1 - 1
                For j = a.C1 To a.C2
                    Dim c = ws.CellAt(i, j, False)
                    Dim m = ws.MergedAt(i, j)
                    If m IsNot Nothing AndAlso (m.R1 <> i OrElse m.C1 <> j) Then Continue For
                    If c Is Nothing AndAlso m Is Nothing Then Continue For
                    Dim cell As New XElement(SS + "Cell")
                    If j <> lastCol + 1 Then cell.Add(New XAttribute(SS + "Index", j - a.C1 + 1))
                    lastCol = j
                    If m IsNot Nothing Then
                        lastCol = Math.Min(m.C2, a.C2)
                        If lastCol > j Then cell.Add(New XAttribute(SS + "MergeAcross", lastCol - j))
                        If Math.Min(m.R2, a.R2) > i Then cell.Add(New XAttribute(SS + "MergeDown", Math.Min(m.R2, a.R2) - i))
                    End If
                    If c IsNot Nothing Then
                        Dim key = StyleKey(c.Fmt)
                        If key <> "" Then
                            If Not styles.Contains(key) Then styles.Add(key)
                            cell.Add(New XAttribute(SS + "StyleID", "s" & (62 + styles.IndexOf(key))))
                        End If
                        If c.Formula IsNot Nothing Then cell.Add(New XAttribute(SS + "Formula", ToR1C1(c.Formula, i, j)))
                        If c.Value IsNot Nothing Then cell.Add(DataOf(c.Value))
                    End If
                    row.Add(cell)
                Next
                If Not row.HasElements Then Continue For
                If i <> lastRow + 1 Then row.Add(New XAttribute(SS + "Index", i - a.R1 + 1))
                lastRow = i
                table.Add(row)
            Next
            Dim styleEls As New XElement(SS + "Styles", New XElement(SS + "Style", New XAttribute(SS + "ID", "Default"), New XAttribute(SS + "Name", "Normal")))
            For k = 0 To styles.Count - 1
                Dim p = styles(k).Split(ControlChars.Tab)
                Dim st As New XElement(SS + "Style", New XAttribute(SS + "ID", "s" & (62 + k)))
                If p(1) = "1" Then st.Add(New XElement(SS + "Font", New XAttribute(SS + "Bold", 1)))
                If p(2) <> "-1" Then
                    Dim bgr = CInt(p(2))
                    st.Add(New XElement(SS + "Interior", New XAttribute(SS + "Color", String.Format("#{0:X2}{1:X2}{2:X2}", bgr And 255, (bgr >> 8) And 255, (bgr >> 16) And 255)), New XAttribute(SS + "Pattern", "Solid")))
                End If
                If p(0) <> "General" Then st.Add(New XElement(SS + "NumberFormat", New XAttribute(SS + "Format", p(0))))
                styleEls.Add(st)
            Next
            Dim book As New XElement(SS + "Workbook", New XAttribute(XNamespace.Xmlns + "ss", SS.NamespaceName), New XAttribute("xmlns", SS.NamespaceName),
                                     styleEls, New XElement(SS + "Worksheet", New XAttribute(SS + "Name", ws.Name), table))
            Return "<?xml version=""1.0""?>" & vbCrLf & New XDocument(New XProcessingInstruction("mso-application", "progid=""Excel.Sheet"""), book).ToString()
        End Function

        Private Function StyleKey(f As CellFmt) As String
            If f.NumberFormat = "General" AndAlso Not f.Font.Bold AndAlso f.FillColor < 0 Then Return ""
            Return f.NumberFormat & ControlChars.Tab & If(f.Font.Bold, "1", "0") & ControlChars.Tab & f.FillColor
        End Function

        Private Function DataOf(v As Object) As XElement
            Dim type = "String", text = v.ToString()
            If TypeOf v Is Double Then
                type = "Number" : text = CDbl(v).ToString("R", Inv)
            ElseIf TypeOf v Is Date Then
                type = "DateTime" : text = CDate(v).ToString("yyyy-MM-dd'T'HH:mm:ss.fff", Inv)
            ElseIf TypeOf v Is Boolean Then
                type = "Boolean" : text = If(CBool(v), "1", "0")
            ElseIf TypeOf v Is ErrorValue Then
                type = "Error"
            End If
            Return New XElement(SS + "Data", New XAttribute(SS + "Type", type), text)
        End Function

        ' Clipboard data (a stream or text) as a range on a workbook of its own, from A1 to the table's last cell.
        Public Function Parse(app As Application, data As Object) As Range
            Dim text = If(TypeOf data Is Global.System.IO.Stream, New Global.System.IO.StreamReader(DirectCast(data, Global.System.IO.Stream)).ReadToEnd(), CStr(data)).TrimEnd(ChrW(0))
            Dim wb As New Workbook(app, ClipboardFormat)
            Load(wb, text)
            Dim ws = wb.SheetList(0)
            Dim used = ws.UsedRange.A
            Return New Range(ws, 1, 1, used.R2, used.C2)
        End Function

        ' Adds each Worksheet of the document to the workbook.
        Public Sub Load(wb As Workbook, text As String)
            Dim root = XDocument.Parse(text).Root
            Dim styles = root.Elements(SS + "Styles").Elements(SS + "Style").ToDictionary(Function(s) CStr(s.Attribute(SS + "ID")))
            For Each sheetEl In root.Elements(SS + "Worksheet")
                Dim ws As New Worksheet(wb, If(CStr(sheetEl.Attribute(SS + "Name")), "Sheet" & (wb.SheetList.Count + 1)))
                wb.SheetList.Add(ws)
                Dim r = 0
                For Each rowEl In sheetEl.Elements(SS + "Table").Elements(SS + "Row")
                    r = If(rowEl.Attribute(SS + "Index") Is Nothing, r + 1, CInt(rowEl.Attribute(SS + "Index")))
                    Dim c = 0
                    For Each cellEl In rowEl.Elements(SS + "Cell")
                        c = If(cellEl.Attribute(SS + "Index") Is Nothing, c + 1, CInt(cellEl.Attribute(SS + "Index")))
                        Dim across = If(CType(cellEl.Attribute(SS + "MergeAcross"), Integer?), 0), down = If(CType(cellEl.Attribute(SS + "MergeDown"), Integer?), 0)
                        If across > 0 OrElse down > 0 Then ws.Merged.Add(New Rect(r, c, r + down, c + across))
                        Dim cell = ws.CellAt(r, c, True)
                        Dim st As XElement = Nothing
                        If styles.TryGetValue(If(CStr(cellEl.Attribute(SS + "StyleID")), ""), st) Then ApplyStyle(cell.Fmt, st)
                        Dim data = cellEl.Element(SS + "Data")
                        If data IsNot Nothing Then cell.Value = ValueOf(CStr(data.Attribute(SS + "Type")), data.Value)
                        Dim f = CStr(cellEl.Attribute(SS + "Formula"))
                        If f IsNot Nothing Then cell.Formula = FromR1C1(f, r, c)
                        c += across
                    Next
                Next
            Next
        End Sub

        Private Sub ApplyStyle(f As CellFmt, st As XElement)
            Dim nf = st.Element(SS + "NumberFormat")
            If nf IsNot Nothing AndAlso nf.Attribute(SS + "Format") IsNot Nothing Then f.NumberFormat = CStr(nf.Attribute(SS + "Format"))
            Dim font = st.Element(SS + "Font")
            If font IsNot Nothing AndAlso CStr(font.Attribute(SS + "Bold")) = "1" Then f.Font.Bold = True
            Dim fill = st.Element(SS + "Interior")
            Dim rgb = If(fill Is Nothing, Nothing, CStr(fill.Attribute(SS + "Color")))
            If rgb IsNot Nothing AndAlso rgb.StartsWith("#") AndAlso rgb.Length = 7 Then
                Dim n = Convert.ToInt32(rgb.Substring(1), 16)
                f.FillColor = ((n >> 16) And 255) + (n And &HFF00) + ((n And 255) << 16) : f.Pattern = 1
            End If
        End Sub

        Private Function ValueOf(type As String, text As String) As Object
            Select Case type
                Case "Number" : Return Double.Parse(text, Inv)
                Case "DateTime" : Return Date.Parse(text, Inv)
                Case "Boolean" : Return text.Trim() = "1"
                Case "Error" : Return New ErrorValue With {.Text = text}
                Case Else : Return If(text = "", Nothing, text)
            End Select
        End Function

        ' A1 references of a formula in cell (row, col) as R1C1, and back; text in quotes stays.
        Friend Function ToR1C1(f As String, row As Integer, col As Integer) As String
            Return EachRef(f, "(?<![A-Za-z0-9_.])(\$?)([A-Za-z]{1,3})(\$?)(\d+)(?![A-Za-z0-9_(])",
                Function(m)
                    Dim c = ColNum(m.Groups(2).Value), r = CInt(m.Groups(4).Value)
                    If c > MaxCols OrElse r < 1 OrElse r > MaxRows Then Return m.Value
                    Return "R" & If(m.Groups(3).Value = "$", CStr(r), If(r = row, "", "[" & (r - row) & "]")) &
                           "C" & If(m.Groups(1).Value = "$", CStr(c), If(c = col, "", "[" & (c - col) & "]"))
                End Function)
        End Function

        Friend Function FromR1C1(f As String, row As Integer, col As Integer) As String
            Return EachRef(f, "(?<![A-Za-z0-9_.])R(\[-?\d+\]|\d*)C(\[-?\d+\]|\d*)(?![A-Za-z0-9_(])",
                Function(m)
                    Dim rp = m.Groups(1).Value, cp = m.Groups(2).Value
                    Dim r = If(rp = "", row, If(rp.StartsWith("["), row + CInt(rp.Trim("["c, "]"c)), CInt(rp)))
                    Dim c = If(cp = "", col, If(cp.StartsWith("["), col + CInt(cp.Trim("["c, "]"c)), CInt(cp)))
                    If r < 1 OrElse c < 1 Then Return "#REF!"
                    Return If(cp <> "" AndAlso Not cp.StartsWith("["), "$", "") & ColName(c) & If(rp <> "" AndAlso Not rp.StartsWith("["), "$", "") & r
                End Function)
        End Function

        ' A1 references with their $ marks as kind asks (xlAbsolute, xlAbsRowRelColumn, xlRelRowAbsColumn, xlRelative).
        Friend Function SetAbsolute(f As String, kind As XlReferenceType) As String
            Return EachRef(f, "(?<![A-Za-z0-9_.])(\$?)([A-Za-z]{1,3})(\$?)(\d+)(?![A-Za-z0-9_(])",
                Function(m) If(ColNum(m.Groups(2).Value) > MaxCols, m.Value,
                    If(kind = XlReferenceType.xlAbsolute OrElse kind = XlReferenceType.xlRelRowAbsColumn, "$", "") & m.Groups(2).Value &
                    If(kind = XlReferenceType.xlAbsolute OrElse kind = XlReferenceType.xlAbsRowRelColumn, "$", "") & m.Groups(4).Value))
        End Function

        Private Function EachRef(f As String, pattern As String, conv As MatchEvaluator) As String
            Dim parts = f.Split(""""c)
            For i = 0 To parts.Length - 1 Step 2
                parts(i) = Regex.Replace(parts(i), pattern, conv)
            Next
            Return String.Join("""", parts)
        End Function
    End Module
End Namespace
