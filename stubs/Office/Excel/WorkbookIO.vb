' Stand-in for Excel (Microsoft.Office.Interop.Excel): reading and writing workbook files (.xlsx/.xlsm/.xls through NPOI; .csv/.txt here).
Imports System.IO
Imports System.Text
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util
Imports NPOI.XSSF.UserModel
Imports NPOI.HSSF.UserModel

Namespace Microsoft.Office.Interop.Excel

    Friend Module WorkbookIO

        Public Function FormatOf(fileName As String) As XlFileFormat
            Select Case Path.GetExtension(fileName).ToLowerInvariant()
                Case ".xls" : Return XlFileFormat.xlExcel8
                Case ".xlsm" : Return XlFileFormat.xlOpenXMLWorkbookMacroEnabled
                Case ".csv" : Return XlFileFormat.xlCSV
                Case ".txt" : Return XlFileFormat.xlUnicodeText
                Case ".xltx" : Return XlFileFormat.xlOpenXMLTemplate
                Case Else : Return XlFileFormat.xlOpenXMLWorkbook
            End Select
        End Function

        Public Function ExtensionOf(fmt As XlFileFormat) As String
            Select Case fmt
                Case XlFileFormat.xlExcel8 : Return ".xls"
                Case XlFileFormat.xlOpenXMLWorkbookMacroEnabled : Return ".xlsm"
                Case XlFileFormat.xlCSV, XlFileFormat.xlCSVUTF8 : Return ".csv"
                Case XlFileFormat.xlUnicodeText, XlFileFormat.xlTextWindows, XlFileFormat.xlCurrentPlatformText : Return ".txt"
                Case Else : Return ".xlsx"
            End Select
        End Function

        ' ---- reading ----

        Public Sub Load(wb As Workbook, fileName As String, delimiter As String)
            Dim ext = Path.GetExtension(fileName).ToLowerInvariant()
            If ext = ".csv" OrElse ext = ".txt" OrElse ext = ".prn" Then
                LoadText(wb, fileName, If(delimiter, If(ext = ".csv", ",", vbTab)))
                Return
            End If
            Dim head(63) As Byte
            Using fs As New FileStream(fileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                fs.Read(head, 0, head.Length)
            End Using
            If Encoding.UTF8.GetString(head).TrimStart(ChrW(&HFEFF), " "c, ControlChars.Cr, ControlChars.Lf, ControlChars.Tab).StartsWith("<") Then
                XmlSpreadsheet.Load(wb, File.ReadAllText(fileName))
                Return
            End If
            Dim book As IWorkbook
            Using fs As New FileStream(fileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                book = WorkbookFactory.Create(fs)
            End Using
            For i = 0 To book.NumberOfSheets - 1
                Dim src = book.GetSheetAt(i)
                Dim ws As New Worksheet(wb, src.SheetName)
                wb.SheetList.Add(ws)
                ReadSheet(book, src, ws)
                If book.IsSheetVeryHidden(i) Then
                    ws.SetVisibility(XlSheetVisibility.xlSheetVeryHidden)
                ElseIf book.IsSheetHidden(i) Then
                    ws.SetVisibility(XlSheetVisibility.xlSheetHidden)
                End If
            Next
            For Each n In book.GetAllNames()
                Try
                    If Not n.IsFunctionName AndAlso n.RefersToFormula IsNot Nothing Then wb.Names.Add(n.NameName, "=" & n.RefersToFormula)
                Catch ex As Exception
                End Try
            Next
            If book.NumberOfSheets > 0 Then
                Dim act = wb.SheetList(Math.Min(book.ActiveSheetIndex, wb.SheetList.Count - 1))
                If act.Visible = XlSheetVisibility.xlSheetVisible Then wb.ActiveSheetObj = act
            End If
        End Sub

        Private Sub ReadSheet(book As IWorkbook, src As ISheet, ws As Worksheet)
            Dim fmtCache As New Dictionary(Of Short, CellFmt)
            ws.DefaultRowH = If(src.DefaultRowHeightInPoints > 0, src.DefaultRowHeightInPoints, 15)
            Dim rowEnum = src.GetRowEnumerator()
            Do While rowEnum.MoveNext()
                Dim row = DirectCast(rowEnum.Current, IRow)
                Dim r = row.RowNum + 1
                If row.ZeroHeight Then ws.HiddenRows.Add(r)
                If row.IsFormatted OrElse Math.Abs(row.HeightInPoints - ws.DefaultRowH) > 0.01 Then ws.RowH(r) = row.HeightInPoints
                For Each cell In row.Cells
                    Dim c = ws.CellAt(r, cell.ColumnIndex + 1, True)
                    Dim f As CellFmt = Nothing
                    If Not fmtCache.TryGetValue(cell.CellStyle.Index, f) Then
                        f = ReadStyle(book, cell.CellStyle)
                        fmtCache(cell.CellStyle.Index) = f
                    End If
                    c.Fmt = f.Clone()
                    ReadValue(cell, c)
                    If cell.CellComment IsNot Nothing Then
                        c.Note = New Comment(New Range(ws, r, cell.ColumnIndex + 1, r, cell.ColumnIndex + 1)) With {
                            .Body = If(cell.CellComment.String?.String, ""), .Author = If(cell.CellComment.Author, "")}
                    End If
                    If cell.Hyperlink IsNot Nothing Then
                        Dim h = cell.Hyperlink
                        Dim anchor = New Range(ws, r, cell.ColumnIndex + 1, r, cell.ColumnIndex + 1)
                        c.Link = New Hyperlink With {.Anchor = anchor}
                        If h.Type = HyperlinkType.Document Then c.Link.SubAddress = h.Address Else c.Link.Address = h.Address
                    End If
                Next
            Loop
            Dim lastCol = Math.Min(MaxCols, Math.Max(ws.UsedRange.A.C2 + 5, 30))
            Dim defW = src.DefaultColumnWidth
            For col = 0 To lastCol - 1
                Dim w = src.GetColumnWidth(col) / 256.0
                If Math.Abs(w - defW) > 0.01 AndAlso Math.Abs(w - 8.43) > 0.01 Then ws.ColW(col + 1) = Math.Round(w - 0.71, 2)
                If src.IsColumnHidden(col) Then ws.HiddenCols.Add(col + 1)
            Next
            For i = 0 To src.NumMergedRegions - 1
                Dim m = src.GetMergedRegion(i)
                ws.Merged.Add(New Rect(m.FirstRow + 1, m.FirstColumn + 1, m.LastRow + 1, m.LastColumn + 1))
            Next
            Try
                For Each dv In src.GetDataValidations()
                    Dim con = dv.ValidationConstraint
                    Dim v As New Validation
                    For Each a In dv.Regions.CellRangeAddresses
                        v.Rects.Add(New Rect(a.FirstRow + 1, a.FirstColumn + 1, a.LastRow + 1, a.LastColumn + 1))
                    Next
                    v.SetType(con.GetValidationType())
                    v.Formula1 = If(con.ExplicitListValues IsNot Nothing, String.Join(",", con.ExplicitListValues), If(con.Formula1, ""))
                    ws.Validations.Add(v)
                Next
            Catch ex As Exception
            End Try
            For Each r In src.RowBreaks
                ws.PageBreaksH.Add(r + 1)
            Next
            If src.Protect Then ws.Protect()
        End Sub

        Private Sub ReadValue(cell As ICell, c As Cell)
            Dim t = cell.CellType
            If t = CellType.Formula Then
                c.Formula = "=" & cell.CellFormula
                t = cell.CachedFormulaResultType
            End If
            Select Case t
                Case CellType.Numeric
                    If DateUtil.IsCellDateFormatted(cell) Then c.Value = cell.DateCellValue Else c.Value = cell.NumericCellValue
                Case CellType.String
                    Dim s = cell.StringCellValue
                    c.Value = If(s = "", Nothing, s)
                Case CellType.Boolean
                    c.Value = cell.BooleanCellValue
                Case CellType.Error
                    c.Value = New ErrorValue With {.Text = FormulaError.ForInt(cell.ErrorCellValue).String}
            End Select
        End Sub

        Private Function ReadStyle(book As IWorkbook, st As ICellStyle) As CellFmt
            Dim f As New CellFmt
            f.NumberFormat = st.GetDataFormatString()
            If f.NumberFormat Is Nothing OrElse f.NumberFormat = "General" Then f.NumberFormat = "General"
            f.HAlign = HAlignOf(st.Alignment)
            f.VAlign = Select1(st.VerticalAlignment)
            f.Wrap = st.WrapText
            f.Shrink = st.ShrinkToFit
            f.Locked = st.IsLocked
            f.FormulaHidden = st.IsHidden
            Dim font = st.GetFont(book)
            f.Font.Name = font.FontName
            f.Font.Size = font.FontHeightInPoints
            f.Font.Bold = font.IsBold
            f.Font.Italic = font.IsItalic
            f.Font.Strike = font.IsStrikeout
            f.Font.Superscript = font.TypeOffset = FontSuperScript.Super
            f.Font.Subscript = font.TypeOffset = FontSuperScript.Sub
            f.Font.Underline = If(font.Underline = FontUnderlineType.None, -4142, If(font.Underline = FontUnderlineType.Double, -4119, 2))
            Dim xf = TryCast(font, XSSFFont)
            If xf IsNot Nothing AndAlso xf.GetXSSFColor() IsNot Nothing AndAlso xf.GetXSSFColor().RGB IsNot Nothing Then
                f.Font.Color = Bgr(xf.GetXSSFColor().RGB)
            ElseIf xf Is Nothing AndAlso font.Color <> 32767 AndAlso font.Color <> 8 Then
                f.Font.Color = PaletteColor(font.Color - 7)
            End If
            Dim xs = TryCast(st, XSSFCellStyle)
            ' A <patternFill/> with no pattern type (as other programs write the default fill) is no fill.
            If (xs Is Nothing OrElse xs.GetCTFill().patternFill?.IsSetPatternType()) AndAlso st.FillPattern = FillPattern.SolidForeground Then
                If xs IsNot Nothing AndAlso xs.FillForegroundXSSFColor IsNot Nothing AndAlso xs.FillForegroundXSSFColor.RGB IsNot Nothing Then
                    f.FillColor = Bgr(xs.FillForegroundXSSFColor.RGB)
                ElseIf xs Is Nothing AndAlso st.FillForegroundColor >= 8 AndAlso st.FillForegroundColor <= 63 Then
                    f.FillColor = PaletteColor(st.FillForegroundColor - 7)
                End If
                If f.FillColor >= 0 Then f.Pattern = 1
            End If
            ReadBorder(f, 7, st.BorderLeft, st.LeftBorderColor)
            ReadBorder(f, 8, st.BorderTop, st.TopBorderColor)
            ReadBorder(f, 9, st.BorderBottom, st.BottomBorderColor)
            ReadBorder(f, 10, st.BorderRight, st.RightBorderColor)
            Return f
        End Function

        Private Function Bgr(rgb As Byte()) As Integer
            Dim o = If(rgb.Length = 4, 1, 0)
            Return rgb(o) + rgb(o + 1) * 256 + rgb(o + 2) * 65536
        End Function

        Private Sub ReadBorder(f As CellFmt, idx As Integer, b As BorderStyle, color As Short)
            If b = BorderStyle.None Then Return
            Dim d = f.Border(idx)
            Select Case b
                Case BorderStyle.Medium, BorderStyle.MediumDashed, BorderStyle.MediumDashDot, BorderStyle.MediumDashDotDot : d.Weight = XlBorderWeight.xlMedium
                Case BorderStyle.Thick : d.Weight = XlBorderWeight.xlThick
                Case BorderStyle.Hair : d.Weight = XlBorderWeight.xlHairline
                Case Else : d.Weight = XlBorderWeight.xlThin
            End Select
            Select Case b
                Case BorderStyle.Dashed, BorderStyle.MediumDashed : d.LineStyle = XlLineStyle.xlDash
                Case BorderStyle.Dotted : d.LineStyle = XlLineStyle.xlDot
                Case BorderStyle.Double : d.LineStyle = XlLineStyle.xlDouble
                Case BorderStyle.DashDot, BorderStyle.MediumDashDot : d.LineStyle = XlLineStyle.xlDashDot
                Case BorderStyle.DashDotDot, BorderStyle.MediumDashDotDot : d.LineStyle = XlLineStyle.xlDashDotDot
                Case Else : d.LineStyle = XlLineStyle.xlContinuous
            End Select
            If color >= 8 AndAlso color <= 63 Then d.Color = PaletteColor(color - 7)
        End Sub

        Private Function HAlignOf(a As HorizontalAlignment) As Integer
            Select Case a
                Case HorizontalAlignment.Left : Return XlHAlign.xlHAlignLeft
                Case HorizontalAlignment.Center : Return XlHAlign.xlHAlignCenter
                Case HorizontalAlignment.Right : Return XlHAlign.xlHAlignRight
                Case HorizontalAlignment.Fill : Return XlHAlign.xlHAlignFill
                Case HorizontalAlignment.Justify : Return XlHAlign.xlHAlignJustify
                Case HorizontalAlignment.CenterSelection : Return XlHAlign.xlHAlignCenterAcrossSelection
                Case HorizontalAlignment.Distributed : Return XlHAlign.xlHAlignDistributed
                Case Else : Return XlHAlign.xlHAlignGeneral
            End Select
        End Function

        Private Function Select1(a As VerticalAlignment) As Integer
            Select Case a
                Case VerticalAlignment.Top : Return XlVAlign.xlVAlignTop
                Case VerticalAlignment.Center : Return XlVAlign.xlVAlignCenter
                Case VerticalAlignment.Justify : Return XlVAlign.xlVAlignJustify
                Case VerticalAlignment.Distributed : Return XlVAlign.xlVAlignDistributed
                Case Else : Return XlVAlign.xlVAlignBottom
            End Select
        End Function

        Private Sub LoadText(wb As Workbook, fileName As String, delimiter As String)
            Dim ws As New Worksheet(wb, Path.GetFileNameWithoutExtension(fileName))
            wb.SheetList.Add(ws)
            Dim text = File.ReadAllText(fileName, DetectEncoding(fileName))
            Dim r = 1
            For Each fields In SplitDelimited(text, delimiter(0))
                For j = 0 To fields.Count - 1
                    If fields(j) <> "" Then ws.Store(ws.CellAt(r, j + 1, True), fields(j))
                Next
                r += 1
            Next
        End Sub

        Private Function DetectEncoding(fileName As String) As Encoding
            Dim bytes = File.ReadAllBytes(fileName)
            If bytes.Length >= 2 AndAlso bytes(0) = &HFF AndAlso bytes(1) = &HFE Then Return Encoding.Unicode
            If bytes.Length >= 3 AndAlso bytes(0) = &HEF AndAlso bytes(1) = &HBB AndAlso bytes(2) = &HBF Then Return Encoding.UTF8
            Try
                Dim strict As New UTF8Encoding(False, True)
                strict.GetString(bytes)
                Return Encoding.UTF8
            Catch ex As DecoderFallbackException
                Return Encoding.Default
            End Try
        End Function

        ' Fields of delimited text, with "quoted" fields that may hold the delimiter, quotes ("") and line breaks.
        Private Iterator Function SplitDelimited(text As String, delim As Char) As IEnumerable(Of List(Of String))
            Dim fields As New List(Of String)
            Dim sb As New StringBuilder
            Dim quoted = False, i = 0, any = False
            Do While i < text.Length
                Dim ch = text(i)
                any = True
                If quoted Then
                    If ch = """"c Then
                        If i + 1 < text.Length AndAlso text(i + 1) = """"c Then sb.Append(""""c) : i += 1 Else quoted = False
                    Else
                        sb.Append(ch)
                    End If
                ElseIf ch = """"c AndAlso sb.Length = 0 Then
                    quoted = True
                ElseIf ch = delim Then
                    fields.Add(sb.ToString()) : sb.Clear()
                ElseIf ch = ControlChars.Cr OrElse ch = ControlChars.Lf Then
                    If ch = ControlChars.Cr AndAlso i + 1 < text.Length AndAlso text(i + 1) = ControlChars.Lf Then i += 1
                    fields.Add(sb.ToString()) : sb.Clear()
                    Yield fields
                    fields = New List(Of String)
                    any = False
                Else
                    sb.Append(ch)
                End If
                i += 1
            Loop
            If any Then
                fields.Add(sb.ToString())
                Yield fields
            End If
        End Function

        ' ---- writing ----

        Public Sub Save(wb As Workbook, fileName As String, fmt As XlFileFormat)
            Dim dir = Path.GetDirectoryName(fileName)
            If dir <> "" AndAlso Not Directory.Exists(dir) Then Throw New System.Runtime.InteropServices.COMException("Microsoft Excel cannot access the file '" & fileName & "'.", &H800A03EC)
            Select Case fmt
                Case XlFileFormat.xlCSV, XlFileFormat.xlCSVUTF8
                    SaveText(wb.ActiveSheetObj, fileName, ",", If(fmt = XlFileFormat.xlCSVUTF8, New UTF8Encoding(True), Encoding.Default))
                    Return
                Case XlFileFormat.xlUnicodeText
                    SaveText(wb.ActiveSheetObj, fileName, vbTab, Encoding.Unicode)
                    Return
                Case XlFileFormat.xlTextWindows, XlFileFormat.xlCurrentPlatformText
                    SaveText(wb.ActiveSheetObj, fileName, vbTab, Encoding.Default)
                    Return
            End Select
            Dim book As IWorkbook = If(fmt = XlFileFormat.xlExcel8 OrElse fmt = XlFileFormat.xlWorkbookNormal, CType(New HSSFWorkbook(), IWorkbook), New XSSFWorkbook())
            Dim styles As New Dictionary(Of String, ICellStyle)
            Dim fonts As New Dictionary(Of String, IFont)
            For Each ws In wb.SheetList
                WriteSheet(book, ws, styles, fonts)
                Dim idx = book.NumberOfSheets - 1
                If ws.Visible = XlSheetVisibility.xlSheetHidden Then book.SetSheetHidden(idx, SheetState.Hidden)
                If ws.Visible = XlSheetVisibility.xlSheetVeryHidden Then book.SetSheetHidden(idx, SheetState.VeryHidden)
            Next
            For Each n In wb.Names.List
                Try
                    Dim nm = book.CreateName()
                    nm.NameName = n.Name
                    nm.RefersToFormula = CStr(n.RefersTo).TrimStart("="c)
                Catch ex As Exception
                End Try
            Next
            If wb.ActiveSheetObj IsNot Nothing Then
                Dim ai = wb.SheetList.IndexOf(wb.ActiveSheetObj)
                book.SetActiveSheet(ai) : book.SetSelectedTab(ai)
            End If
            Dim tmp = fileName & ".tmp"
            Using fs As New FileStream(tmp, FileMode.Create, FileAccess.Write)
                book.Write(fs)
            End Using
            If File.Exists(fileName) Then File.Delete(fileName)
            File.Move(tmp, fileName)
        End Sub

        Private Sub WriteSheet(book As IWorkbook, ws As Worksheet, styles As Dictionary(Of String, ICellStyle), fonts As Dictionary(Of String, IFont))
            Dim sh = book.CreateSheet(ws.Name)
            Dim helper = book.GetCreationHelper()
            Dim drawing As IDrawing = Nothing
            Dim isX = TypeOf book Is XSSFWorkbook
            Dim maxRow = If(isX, MaxRows, 65536), maxCol = If(isX, MaxCols, 256)
            Dim keys = ws.Store_.Keys.ToList()
            keys.Sort()
            For Each k In keys
                Dim r = KeyRow(k), c = KeyCol(k)
                If r > maxRow OrElse c > maxCol Then Continue For
                Dim src = ws.Store_(k)
                Dim row = If(sh.GetRow(r - 1), sh.CreateRow(r - 1))
                Dim cell = row.CreateCell(c - 1)
                cell.CellStyle = StyleFor(book, src.Fmt, styles, fonts)
                If src.Formula IsNot Nothing Then
                    Try
                        cell.SetCellFormula(src.Formula.Substring(1))
                    Catch ex As Exception
                        cell.SetCellValue(src.Formula)
                    End Try
                Else
                    Dim v = src.Value
                    If TypeOf v Is Double Then
                        cell.SetCellValue(CDbl(v))
                    ElseIf TypeOf v Is Date Then
                        cell.SetCellValue(CDate(v))
                        If src.Fmt.NumberFormat = "General" Then cell.CellStyle = StyleFor(book, WithFormat(src.Fmt, "yyyy/m/d"), styles, fonts)
                    ElseIf TypeOf v Is Boolean Then
                        cell.SetCellValue(CBool(v))
                    ElseIf TypeOf v Is ErrorValue Then
                        cell.SetCellErrorValue(FormulaError.ForString(v.ToString()).Code)
                    ElseIf v IsNot Nothing Then
                        Dim s = v.ToString()
                        If s.Length > 32767 Then s = s.Substring(0, 32767)
                        cell.SetCellValue(s)
                    End If
                End If
                If src.Note IsNot Nothing Then
                    If drawing Is Nothing Then drawing = sh.CreateDrawingPatriarch()
                    Dim anchor = helper.CreateClientAnchor()
                    anchor.Col1 = c : anchor.Col2 = c + 2 : anchor.Row1 = r - 1 : anchor.Row2 = r + 3
                    Dim cm = drawing.CreateCellComment(anchor)
                    cm.String = helper.CreateRichTextString(src.Note.Body)
                    cm.Author = src.Note.Author
                    cell.CellComment = cm
                End If
                If src.Link IsNot Nothing Then
                    Dim isDoc = src.Link.Address = ""
                    Dim h = helper.CreateHyperlink(If(isDoc, HyperlinkType.Document, If(src.Link.Address.Contains("@") AndAlso src.Link.Address.StartsWith("mailto", StringComparison.OrdinalIgnoreCase), HyperlinkType.Email, If(src.Link.Address.Contains("://"), HyperlinkType.Url, HyperlinkType.File))))
                    h.Address = If(isDoc, src.Link.SubAddress, src.Link.Address)
                    cell.Hyperlink = h
                End If
            Next
            For Each kv In ws.RowH
                If kv.Key > maxRow Then Continue For
                Dim row = If(sh.GetRow(kv.Key - 1), sh.CreateRow(kv.Key - 1))
                row.HeightInPoints = CSng(kv.Value)
            Next
            For Each r In ws.HiddenRows
                If r > maxRow Then Continue For
                Dim row = If(sh.GetRow(r - 1), sh.CreateRow(r - 1))
                row.ZeroHeight = True
            Next
            sh.DefaultRowHeightInPoints = CSng(ws.DefaultRowH)
            For Each kv In ws.ColW
                If kv.Key <= maxCol Then sh.SetColumnWidth(kv.Key - 1, CInt(Math.Min(255, kv.Value + 0.71) * 256))
            Next
            For Each c In ws.HiddenCols
                If c <= maxCol Then sh.SetColumnHidden(c - 1, True)
            Next
            For Each m In ws.Merged
                If m.R2 <= maxRow AndAlso m.C2 <= maxCol Then sh.AddMergedRegion(New CellRangeAddress(m.R1 - 1, m.R2 - 1, m.C1 - 1, m.C2 - 1))
            Next
            Dim dvh = sh.GetDataValidationHelper()
            For Each v In ws.Validations
                Try
                    Dim list As New CellRangeAddressList()
                    For Each a In v.Rects
                        list.AddCellRangeAddress(a.R1 - 1, a.C1 - 1, Math.Min(a.R2, maxRow) - 1, Math.Min(a.C2, maxCol) - 1)
                    Next
                    Dim con As IDataValidationConstraint
                    If v.Type = XlDVType.xlValidateList Then
                        If v.Formula1.StartsWith("=") Then con = dvh.CreateFormulaListConstraint(v.Formula1.Substring(1)) Else con = dvh.CreateExplicitListConstraint(v.Formula1.Split(","c))
                    Else
                        Continue For
                    End If
                    Dim dv = dvh.CreateValidation(con, list)
                    dv.ShowErrorBox = v.ShowError
                    If v.InputMessage <> "" Then dv.CreatePromptBox("", v.InputMessage)
                    sh.AddValidationData(dv)
                Catch ex As Exception
                End Try
            Next
            For Each s In ws.ShapeList
                If s.Picture Is Nothing Then Continue For
                If drawing Is Nothing Then drawing = sh.CreateDrawingPatriarch()
                Using ms As New MemoryStream
                    s.Picture.Save(ms, Imaging.ImageFormat.Png)
                    Dim pi = book.AddPicture(ms.ToArray(), PictureType.PNG)
                    Dim tl = s.TopLeftCell, br = s.BottomRightCell
                    Dim anchor = helper.CreateClientAnchor()
                    anchor.Col1 = tl.Column - 1 : anchor.Row1 = tl.Row - 1 : anchor.Col2 = br.Column : anchor.Row2 = br.Row
                    drawing.CreatePicture(anchor, pi)
                End Using
            Next
            For Each r In ws.PageBreaksH
                If r > 1 AndAlso r <= maxRow Then sh.SetRowBreak(r - 2)
            Next
            If ws.ProtectContents Then sh.ProtectSheet(If(ws.Password = "", Nothing, ws.Password))
            If ws.FilterRange IsNot Nothing Then
                Dim a = ws.FilterRange.A
                Try
                    sh.SetAutoFilter(New CellRangeAddress(a.R1 - 1, Math.Min(a.R2, maxRow) - 1, a.C1 - 1, Math.Min(a.C2, maxCol) - 1))
                Catch ex As Exception
                End Try
            End If
        End Sub

        Private Function WithFormat(f As CellFmt, nf As String) As CellFmt
            Dim c = f.Clone()
            c.NumberFormat = nf
            Return c
        End Function

        Private Function StyleFor(book As IWorkbook, f As CellFmt, styles As Dictionary(Of String, ICellStyle), fonts As Dictionary(Of String, IFont)) As ICellStyle
            Dim fk = String.Join("|", f.Font.Name, f.Font.Size, f.Font.Bold, f.Font.Italic, f.Font.Strike, f.Font.Superscript, f.Font.Subscript, f.Font.Underline, f.Font.Color)
            Dim bk = String.Join(",", Enumerable.Range(7, 4).Select(Function(i) If(f.Borders(i) Is Nothing, "", f.Borders(i).LineStyle & "/" & f.Borders(i).Weight & "/" & f.Borders(i).Color)))
            Dim key = String.Join("|", fk, f.NumberFormat, f.HAlign, f.VAlign, f.Wrap, f.Shrink, f.Locked, f.FormulaHidden, f.FillColor, bk)
            Dim st As ICellStyle = Nothing
            If styles.TryGetValue(key, st) Then Return st
            st = book.CreateCellStyle()
            Dim font As IFont = Nothing
            If Not fonts.TryGetValue(fk, font) Then
                font = book.CreateFont()
                font.FontName = f.Font.Name
                font.FontHeightInPoints = f.Font.Size
                font.IsBold = f.Font.Bold
                font.IsItalic = f.Font.Italic
                font.IsStrikeout = f.Font.Strike
                font.TypeOffset = If(f.Font.Superscript, FontSuperScript.Super, If(f.Font.Subscript, FontSuperScript.Sub, FontSuperScript.None))
                font.Underline = If(f.Font.Underline = -4142, FontUnderlineType.None, If(f.Font.Underline = -4119, FontUnderlineType.Double, FontUnderlineType.Single))
                If f.Font.Color <> 0 Then
                    Dim xf = TryCast(font, XSSFFont)
                    If xf IsNot Nothing Then xf.SetColor(New XSSFColor(RgbBytes(f.Font.Color))) Else font.Color = CShort(PaletteIndex(f.Font.Color) + 7)
                End If
                fonts(fk) = font
            End If
            st.SetFont(font)
            st.DataFormat = book.CreateDataFormat().GetFormat(If(f.NumberFormat, "General"))
            st.Alignment = ToHAlign(f.HAlign)
            st.VerticalAlignment = If(f.VAlign = XlVAlign.xlVAlignTop, VerticalAlignment.Top, If(f.VAlign = XlVAlign.xlVAlignCenter, VerticalAlignment.Center, VerticalAlignment.Bottom))
            st.WrapText = f.Wrap
            st.ShrinkToFit = f.Shrink
            st.IsLocked = f.Locked
            st.IsHidden = f.FormulaHidden
            If f.FillColor >= 0 Then
                st.FillPattern = FillPattern.SolidForeground
                Dim xs = TryCast(st, XSSFCellStyle)
                If xs IsNot Nothing Then xs.SetFillForegroundColor(New XSSFColor(RgbBytes(f.FillColor))) Else st.FillForegroundColor = CShort(PaletteIndex(f.FillColor) + 7)
            End If
            Dim bs = Function(i As Integer) As BorderStyle
                         Dim b = f.Borders(i)
                         If b Is Nothing OrElse b.LineStyle = -4142 Then Return BorderStyle.None
                         Select Case b.LineStyle
                             Case XlLineStyle.xlDash : Return If(b.Weight = XlBorderWeight.xlMedium, BorderStyle.MediumDashed, BorderStyle.Dashed)
                             Case XlLineStyle.xlDot : Return BorderStyle.Dotted
                             Case XlLineStyle.xlDouble : Return BorderStyle.Double
                             Case XlLineStyle.xlDashDot : Return BorderStyle.DashDot
                             Case XlLineStyle.xlDashDotDot : Return BorderStyle.DashDotDot
                         End Select
                         Select Case b.Weight
                             Case XlBorderWeight.xlMedium : Return BorderStyle.Medium
                             Case XlBorderWeight.xlThick : Return BorderStyle.Thick
                             Case XlBorderWeight.xlHairline : Return BorderStyle.Hair
                         End Select
                         Return BorderStyle.Thin
                     End Function
            st.BorderLeft = bs(7) : st.BorderTop = bs(8) : st.BorderBottom = bs(9) : st.BorderRight = bs(10)
            styles(key) = st
            Return st
        End Function

        Private Function RgbBytes(bgr As Integer) As Byte()
            Return {CByte(bgr And 255), CByte((bgr >> 8) And 255), CByte((bgr >> 16) And 255)}
        End Function

        Private Function ToHAlign(a As Integer) As HorizontalAlignment
            Select Case a
                Case XlHAlign.xlHAlignLeft : Return HorizontalAlignment.Left
                Case XlHAlign.xlHAlignCenter : Return HorizontalAlignment.Center
                Case XlHAlign.xlHAlignRight : Return HorizontalAlignment.Right
                Case XlHAlign.xlHAlignFill : Return HorizontalAlignment.Fill
                Case XlHAlign.xlHAlignJustify : Return HorizontalAlignment.Justify
                Case XlHAlign.xlHAlignCenterAcrossSelection : Return HorizontalAlignment.CenterSelection
                Case XlHAlign.xlHAlignDistributed : Return HorizontalAlignment.Distributed
                Case Else : Return HorizontalAlignment.General
            End Select
        End Function

        Private Sub SaveText(ws As Worksheet, fileName As String, delim As String, enc As Encoding)
            Dim used = ws.UsedRange.A
            Dim sb As New StringBuilder
            For r = 1 To used.R2
                Dim fields As New List(Of String)
                For c = 1 To used.C2
                    Dim t = ws.TextOf(ws.CellAt(r, c, False))
                    If t.Contains(delim) OrElse t.Contains("""") OrElse t.Contains(vbLf) Then t = """" & t.Replace("""", """""") & """"
                    fields.Add(t)
                Next
                sb.Append(String.Join(delim, fields)).Append(vbCrLf)
            Next
            File.WriteAllText(fileName, sb.ToString(), enc)
        End Sub
    End Module

    ' A plain PDF of the sheets' cell texts, one table per page: what ExportAsFixedFormat(xlTypePDF) writes here.
    Friend Module PdfWriter
        Public Sub Write(sheets As IEnumerable(Of Worksheet), fileName As String)
            Dim pages As New List(Of String)
            For Each ws In sheets
                Dim a = ws.PrintRect()
                Dim lines As New List(Of String)
                For r = a.R1 To a.R2
                    If ws.HiddenRows.Contains(r) Then Continue For
                    Dim cells As New List(Of String)
                    For c = a.C1 To a.C2
                        If Not ws.HiddenCols.Contains(c) Then cells.Add(ws.TextOf(ws.CellAt(r, c, False)))
                    Next
                    lines.Add(String.Join("   ", cells))
                Next
                For i = 0 To Math.Max(0, lines.Count - 1) Step 50
                    Dim sb As New StringBuilder("BT /F1 9 Tf 40 800 Td 12 TL" & vbLf)
                    For Each l In lines.Skip(i).Take(50)
                        sb.Append("(" & PdfText(l) & ") '" & vbLf)
                    Next
                    sb.Append("ET")
                    pages.Add(sb.ToString())
                Next
            Next
            If pages.Count = 0 Then pages.Add("BT ET")
            Dim objs As New List(Of String) From {"<< /Type /Catalog /Pages 2 0 R >>", "", "<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica >>"}
            Dim kids As New List(Of String)
            For Each p In pages
                kids.Add((objs.Count + 1) & " 0 R")
                objs.Add("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 595 842] /Resources << /Font << /F1 3 0 R >> >> /Contents " & (objs.Count + 2) & " 0 R >>")
                objs.Add("<< /Length " & Encoding.ASCII.GetByteCount(p) & " >>" & vbLf & "stream" & vbLf & p & vbLf & "endstream")
            Next
            objs(1) = "<< /Type /Pages /Kids [" & String.Join(" ", kids) & "] /Count " & pages.Count & " >>"
            Using fs As New FileStream(fileName, FileMode.Create), w As New StreamWriter(fs, Encoding.ASCII)
                w.NewLine = vbLf
                w.Write("%PDF-1.4" & vbLf)
                Dim offsets As New List(Of Long)
                For i = 0 To objs.Count - 1
                    w.Flush()
                    offsets.Add(fs.Position)
                    w.Write((i + 1) & " 0 obj" & vbLf & objs(i) & vbLf & "endobj" & vbLf)
                Next
                w.Flush()
                Dim xref = fs.Position
                w.Write("xref" & vbLf & "0 " & (objs.Count + 1) & vbLf & "0000000000 65535 f " & vbLf)
                For Each o In offsets
                    w.Write(o.ToString("0000000000") & " 00000 n " & vbLf)
                Next
                w.Write("trailer << /Size " & (objs.Count + 1) & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF")
            End Using
        End Sub

        Private Function PdfText(s As String) As String
            Dim sb As New StringBuilder
            For Each ch In s
                If ch = "("c OrElse ch = ")"c OrElse ch = "\"c Then
                    sb.Append("\"c).Append(ch)
                ElseIf AscW(ch) < 32 OrElse AscW(ch) > 126 Then
                    sb.Append("?"c)
                Else
                    sb.Append(ch)
                End If
            Next
            Return sb.ToString()
        End Function
    End Module
End Namespace
