' Stand-in for Excel (Microsoft.Office.Interop.Excel): cell storage and A1-address helpers behind the in-memory Excel.
Imports System.Globalization
Imports System.Text.RegularExpressions

Namespace Microsoft.Office.Interop.Excel

    Friend Class Rect
        Public R1, C1, R2, C2 As Integer
        Public Sub New(r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer)
            Me.R1 = Math.Min(r1, r2) : Me.R2 = Math.Max(r1, r2) : Me.C1 = Math.Min(c1, c2) : Me.C2 = Math.Max(c1, c2)
        End Sub
        Public ReadOnly Property Rows As Integer
            Get
                Return R2 - R1 + 1
            End Get
        End Property
        Public ReadOnly Property Cols As Integer
            Get
                Return C2 - C1 + 1
            End Get
        End Property
        Public Function Contains(r As Integer, c As Integer) As Boolean
            Return r >= R1 AndAlso r <= R2 AndAlso c >= C1 AndAlso c <= C2
        End Function
        Public Function Overlaps(o As Rect) As Boolean
            Return Not (o.R1 > R2 OrElse o.R2 < R1 OrElse o.C1 > C2 OrElse o.C2 < C1)
        End Function
        Public Function Intersect(o As Rect) As Rect
            If Not Overlaps(o) Then Return Nothing
            Return New Rect(Math.Max(R1, o.R1), Math.Max(C1, o.C1), Math.Min(R2, o.R2), Math.Min(C2, o.C2))
        End Function
        Public Function Same(o As Rect) As Boolean
            Return R1 = o.R1 AndAlso R2 = o.R2 AndAlso C1 = o.C1 AndAlso C2 = o.C2
        End Function
    End Class

    Friend Class FontData
        Public Name As String = "Calibri"
        Public Size As Double = 11
        Public Bold, Italic, Strike, Superscript, Subscript As Boolean
        Public Underline As Integer = -4142
        Public Color As Integer = 0
        Public Function Clone() As FontData
            Return DirectCast(MemberwiseClone(), FontData)
        End Function
    End Class

    Friend Class BorderData
        Public LineStyle As Integer = -4142
        Public Weight As Integer = 2
        Public Color As Integer = 0
        Public Function Clone() As BorderData
            Return DirectCast(MemberwiseClone(), BorderData)
        End Function
    End Class

    Friend Class CellFmt
        Public NumberFormat As String = "General"
        Public HAlign As Integer = 1
        Public VAlign As Integer = -4107
        Public Wrap, Shrink, FormulaHidden As Boolean
        Public Locked As Boolean = True
        Public Font As New FontData
        Public FillColor As Integer = -1
        Public ThemeColor As Integer = 0
        Public Tint As Double = 0
        Public Pattern As Integer = -4142
        Public Borders(12) As BorderData
        Public Function Clone() As CellFmt
            Dim f = DirectCast(MemberwiseClone(), CellFmt)
            f.Font = Font.Clone()
            f.Borders = New BorderData(12) {}
            For i = 0 To 12
                If Borders(i) IsNot Nothing Then f.Borders(i) = Borders(i).Clone()
            Next
            Return f
        End Function
        Public Function Border(i As Integer) As BorderData
            If Borders(i) Is Nothing Then Borders(i) = New BorderData
            Return Borders(i)
        End Function
    End Class

    Friend Class TextRun
        Public Start, Length As Integer
        Public Font As FontData
    End Class

    Friend Class Cell
        Public Value As Object
        Public Formula As String
        Public Fmt As New CellFmt
        Public Note As Comment
        Public Link As Hyperlink
        Public Runs As List(Of TextRun)
        Public ReadOnly Property IsEmpty As Boolean
            Get
                Return Value Is Nothing AndAlso Formula Is Nothing
            End Get
        End Property
        Public Function Clone() As Cell
            Dim c As New Cell With {.Value = Value, .Formula = Formula, .Fmt = Fmt.Clone()}
            If Runs IsNot Nothing Then c.Runs = New List(Of TextRun)(Runs)
            Return c
        End Function
    End Class

    Friend Module XlUtil
        Public Const MaxRows As Integer = 1048576
        Public Const MaxCols As Integer = 16384

        Public Function Key(r As Integer, c As Integer) As Long
            Return CLng(r - 1) * MaxCols + (c - 1)
        End Function
        Public Function KeyRow(k As Long) As Integer
            Return CInt(k \ MaxCols) + 1
        End Function
        Public Function KeyCol(k As Long) As Integer
            Return CInt(k Mod MaxCols) + 1
        End Function

        Public Function IsNo(x As Object) As Boolean
            Return x Is Nothing OrElse TypeOf x Is System.Reflection.Missing
        End Function

        Public Function Arg(x As Object, dflt As Object) As Object
            If IsNo(x) Then Return dflt
            Return x
        End Function

        Public Function ColName(c As Integer) As String
            Dim s = ""
            Do While c > 0
                Dim m = (c - 1) Mod 26
                s = Chr(65 + m) & s
                c = (c - 1) \ 26
            Loop
            Return s
        End Function

        Public Function ColNum(s As String) As Integer
            Dim n = 0
            For Each ch In s.ToUpperInvariant()
                n = n * 26 + (AscW(ch) - 64)
            Next
            Return n
        End Function

        Private ReadOnly CellRx As New Regex("^\$?([A-Za-z]{1,3})?\$?(\d+)?$")

        ' One part of an A1 reference ("A1", "$B$2:C5", "A:C", "3:7") as a rectangle, or Nothing.
        Public Function ParseArea(s As String) As Rect
            s = s.Trim()
            Dim parts = s.Split(":"c)
            If parts.Length > 2 OrElse s = "" Then Return Nothing
            Dim m1 = CellRx.Match(parts(0)), m2 = CellRx.Match(parts(parts.Length - 1))
            If Not m1.Success OrElse Not m2.Success Then Return Nothing
            Dim c1 = m1.Groups(1).Value, r1 = m1.Groups(2).Value, c2 = m2.Groups(1).Value, r2 = m2.Groups(2).Value
            If c1 = "" AndAlso r1 = "" Then Return Nothing
            If parts.Length = 1 Then
                If c1 = "" OrElse r1 = "" Then Return Nothing
                Return Mk(CInt(r1), ColNum(c1), CInt(r1), ColNum(c1))
            End If
            If c1 = "" AndAlso c2 = "" AndAlso r1 <> "" AndAlso r2 <> "" Then Return Mk(CInt(r1), 1, CInt(r2), MaxCols)
            If r1 = "" AndAlso r2 = "" AndAlso c1 <> "" AndAlso c2 <> "" Then Return Mk(1, ColNum(c1), MaxRows, ColNum(c2))
            If c1 = "" OrElse r1 = "" OrElse c2 = "" OrElse r2 = "" Then Return Nothing
            Return Mk(CInt(r1), ColNum(c1), CInt(r2), ColNum(c2))
        End Function

        Private Function Mk(r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer) As Rect
            If r1 < 1 OrElse r2 < 1 OrElse c1 < 1 OrElse c2 < 1 OrElse r1 > MaxRows OrElse r2 > MaxRows OrElse c1 > MaxCols OrElse c2 > MaxCols Then Return Nothing
            Return New Rect(r1, c1, r2, c2)
        End Function

        Public Function AreaAddress(a As Rect, rowAbs As Boolean, colAbs As Boolean, r1c1 As Boolean, Optional relR As Integer = 1, Optional relC As Integer = 1) As String
            Dim rd = If(rowAbs, "$", ""), cd = If(colAbs, "$", "")
            If r1c1 Then
                Dim rr = Function(r As Integer) If(rowAbs, "R" & r, If(r = relR, "R", "R[" & (r - relR) & "]"))
                Dim cc = Function(c As Integer) If(colAbs, "C" & c, If(c = relC, "C", "C[" & (c - relC) & "]"))
                If a.C1 = 1 AndAlso a.C2 = MaxCols Then Return rr(a.R1) & If(a.R1 = a.R2, "", ":" & rr(a.R2))
                If a.R1 = 1 AndAlso a.R2 = MaxRows Then Return cc(a.C1) & If(a.C1 = a.C2, "", ":" & cc(a.C2))
                Dim t = rr(a.R1) & cc(a.C1)
                If a.R1 = a.R2 AndAlso a.C1 = a.C2 Then Return t
                Return t & ":" & rr(a.R2) & cc(a.C2)
            End If
            If a.C1 = 1 AndAlso a.C2 = MaxCols Then Return rd & a.R1 & ":" & rd & a.R2
            If a.R1 = 1 AndAlso a.R2 = MaxRows Then Return cd & ColName(a.C1) & ":" & cd & ColName(a.C2)
            Dim s = cd & ColName(a.C1) & rd & a.R1
            If a.R1 = a.R2 AndAlso a.C1 = a.C2 Then Return s
            Return s & ":" & cd & ColName(a.C2) & rd & a.R2
        End Function

        Public Function IsNumberType(v As Object) As Boolean
            Return TypeOf v Is Double OrElse TypeOf v Is Integer OrElse TypeOf v Is Long OrElse TypeOf v Is Single OrElse
                   TypeOf v Is Decimal OrElse TypeOf v Is Short OrElse TypeOf v Is Byte
        End Function

        ' What Excel stores when a value is typed or assigned into a cell.
        Public Function Coerce(v As Object, numberFormat As String) As Object
            If v Is Nothing OrElse TypeOf v Is DBNull OrElse TypeOf v Is System.Reflection.Missing Then Return Nothing
            If IsNumberType(v) Then Return CDbl(v)
            If TypeOf v Is String Then
                Dim s = CStr(v)
                If s = "" Then Return Nothing
                If numberFormat = "@" Then Return s
                Dim d As Double
                Dim t = s.Trim()
                If t <> "" AndAlso Not t.StartsWith("'") AndAlso Double.TryParse(t, NumberStyles.Float Or NumberStyles.AllowThousands, CultureInfo.CurrentCulture, d) AndAlso Char.IsDigit(t(t.Length - 1)) Then Return d
                If t.EndsWith("%") AndAlso Double.TryParse(t.TrimEnd("%"c), NumberStyles.Float, CultureInfo.CurrentCulture, d) Then Return d / 100
                If s.StartsWith("'") Then Return s.Substring(1)
                Return s
            End If
            Return v
        End Function

        Public Function ToDouble(v As Object) As Double
            If v Is Nothing Then Return 0
            If TypeOf v Is Date Then Return CDate(v).ToOADate()
            Return CDbl(v)
        End Function

        ' Display text of a value under an Excel number format (the usual formats; no locale tricks).
        Public Function FormatValue(v As Object, fmt As String) As String
            If v Is Nothing Then Return ""
            If TypeOf v Is Boolean Then Return If(CBool(v), "TRUE", "FALSE")
            If TypeOf v Is String Then Return CStr(v)
            If TypeOf v Is ErrorValue Then Return v.ToString()
            If fmt Is Nothing OrElse fmt = "" OrElse fmt.Equals("General", StringComparison.OrdinalIgnoreCase) OrElse fmt = "G/通用格式" OrElse fmt = "@" Then
                If TypeOf v Is Date Then Return CDate(v).ToString("yyyy/M/d" & If(CDate(v).TimeOfDay.Ticks = 0, "", " H:mm"))
                Dim d = CDbl(v)
                If d = Math.Floor(d) AndAlso Math.Abs(d) < 100000000000.0 Then Return d.ToString("0", CultureInfo.InvariantCulture)
                Return d.ToString("G10", CultureInfo.InvariantCulture)
            End If
            Dim f = Regex.Replace(fmt, "\[[^\]]*\]|_.|\*.|\\|""", "")
            Try
                If IsDateFormat(f) Then
                    Dim dt = If(TypeOf v Is Date, CDate(v), Date.FromOADate(CDbl(v)))
                    Return dt.ToString(NetDateFormat(f), CultureInfo.CurrentCulture)
                End If
                Return ToDouble(v).ToString(f, CultureInfo.CurrentCulture)
            Catch ex As Exception
                Return CStr(v)
            End Try
        End Function

        Public Function IsDateFormat(f As String) As Boolean
            Dim t = Regex.Replace(f, """[^""]*""", "").ToLowerInvariant()
            Return Regex.IsMatch(t, "(^|[^0#?])(y|d|h|ss|m{1,4})") AndAlso Not t.Contains("0.")
        End Function

        Private Function NetDateFormat(f As String) As String
            Dim sb As New System.Text.StringBuilder, i = 0, lastH = False
            Dim low = f.ToLowerInvariant()
            Do While i < f.Length
                Dim ch = low(i)
                Dim n = 1
                Do While i + n < f.Length AndAlso low(i + n) = ch
                    n += 1
                Loop
                Select Case ch
                    Case "y"c : sb.Append(New String("y"c, n)) : lastH = False
                    Case "d"c : sb.Append(New String("d"c, n)) : lastH = False
                    Case "h"c : sb.Append(New String("H"c, n)) : lastH = True
                    Case "s"c : sb.Append(New String("s"c, n))
                    Case "m"c
                        Dim nextS = low.IndexOf("s"c, i + n) >= 0 AndAlso low.Substring(i + n).TrimStart(":"c).StartsWith("s")
                        sb.Append(New String(If(lastH OrElse nextS, "m"c, "M"c), n))
                    Case Else : sb.Append(f.Substring(i, n))
                End Select
                i += n
            Loop
            Return sb.ToString()
        End Function

        ' Excel's 56-colour palette (ColorIndex 1..56) through NPOI's copy of it; Color is BGR.
        Public Function PaletteColor(idx As Integer) As Integer
            Dim h = NPOI.HSSF.Util.HSSFColor.GetIndexHash()
            If Not h.ContainsKey(idx + 7) Then Return 0
            Dim t = h(idx + 7).GetTriplet()
            Return t(0) + t(1) * 256 + t(2) * 65536
        End Function

        Public Function PaletteIndex(color As Integer) As Integer
            For i = 1 To 56
                If PaletteColor(i) = color Then Return i
            Next
            Dim best = 1, bestD = Double.MaxValue
            For i = 1 To 56
                Dim p = PaletteColor(i)
                Dim d = Math.Pow((p And 255) - (color And 255), 2) + Math.Pow(((p >> 8) And 255) - ((color >> 8) And 255), 2) + Math.Pow(((p >> 16) And 255) - ((color >> 16) And 255), 2)
                If d < bestD Then bestD = d : best = i
            Next
            Return best
        End Function

        Private ReadOnly ThemeRgb As Integer() = {&H0, &H0, &HFFFFFF, &H44546A, &HE7E6E6, &H4472C4, &HED7D31, &HA5A5A5, &HFFC000, &H5B9BD5, &H70AD47, &H563C1, &H954F72}

        Public Function ThemeColor(theme As Integer, tint As Double) As Integer
            If theme < 1 OrElse theme > 12 Then Return 0
            Dim rgb = ThemeRgb(theme)
            Dim r = (rgb >> 16) And 255, g = (rgb >> 8) And 255, b = rgb And 255
            Dim t = Function(x As Integer) CInt(If(tint >= 0, x + (255 - x) * tint, x * (1 + tint)))
            Return t(r) + t(g) * 256 + t(b) * 65536
        End Function

        Public Function Wildcard(what As String, whole As Boolean, matchCase As Boolean) As Regex
            Dim sb As New System.Text.StringBuilder
            Dim i = 0
            Do While i < what.Length
                Dim ch = what(i)
                If ch = "~"c AndAlso i + 1 < what.Length Then
                    sb.Append(Regex.Escape(what(i + 1).ToString())) : i += 1
                ElseIf ch = "*"c Then
                    sb.Append(".*")
                ElseIf ch = "?"c Then
                    sb.Append(".")
                Else
                    sb.Append(Regex.Escape(ch.ToString()))
                End If
                i += 1
            Loop
            Dim p = If(whole, "^" & sb.ToString() & "$", sb.ToString())
            Return New Regex(p, If(matchCase, RegexOptions.Singleline, RegexOptions.IgnoreCase Or RegexOptions.Singleline))
        End Function
    End Module

    ' An Excel error value (#N/A, #DIV/0! ...), as read from a file.
    Friend Class ErrorValue
        Public Text As String
        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class
End Namespace
