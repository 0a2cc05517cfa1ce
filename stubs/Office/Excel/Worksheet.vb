' Stand-in for Excel (Microsoft.Office.Interop.Excel): Worksheet, holding its cells in memory, and the sheet-level work.
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions

Namespace Microsoft.Office.Interop.Excel

    Public Interface _Worksheet
        Sub Activate()
        ReadOnly Property Rows As Range
        ReadOnly Property Columns As Range
        ReadOnly Property Range(Cell1 As Object, Optional Cell2 As Object = Nothing) As Range
    End Interface

    Friend Class FindState
        Public What As String = ""
        Public LookIn As Integer = XlFindLookIn.xlFormulas
        Public LookAt As Integer = XlLookAt.xlPart
        Public ByColumns, MatchCase, Format As Boolean
    End Class

    <ComVisible(True)>
    Partial Public Class Worksheet
        Implements _Worksheet

        Friend Book As Workbook
        Friend ReadOnly Store_ As New Dictionary(Of Long, Cell)
        Friend ReadOnly RowH As New Dictionary(Of Integer, Double)
        Friend ReadOnly ColW As New Dictionary(Of Integer, Double)
        Friend ReadOnly HiddenRows As New HashSet(Of Integer)
        Friend ReadOnly HiddenCols As New HashSet(Of Integer)
        Friend ReadOnly Merged As New List(Of Rect)
        Friend ReadOnly ShapeList As New List(Of Shape)
        Friend ReadOnly Conditions As New List(Of FormatCondition)
        Friend ReadOnly ListObjects As New List(Of ListObject)
        Friend ReadOnly PageBreaksH As New List(Of Integer)
        Friend ReadOnly PageBreaksV As New List(Of Integer)
        Friend DefaultFmt As New CellFmt
        Friend DefaultRowH As Double = 15
        Friend DefaultColW As Double = 8.43
        Friend Sel, ActCell As Range
        Friend FilterRange As Range
        Friend ReadOnly FilterCriteria As New Dictionary(Of Integer, Filter)
        Private _name As String
        Private _visible As XlSheetVisibility = XlSheetVisibility.xlSheetVisible
        Private _protected As Boolean
        Private _pageSetup As PageSetup
        Private _sort As Sort

        Friend Sub New(book As Workbook, name As String)
            Me.Book = book
            _name = name
        End Sub

        Public ReadOnly Property Application As Application
            Get
                Return Book.App
            End Get
        End Property

        Public ReadOnly Property Parent As Object
            Get
                Return Book
            End Get
        End Property

        Public Property Name As String
            Get
                Return _name
            End Get
            Set(value As String)
                If Book.SheetList.Any(Function(s) s IsNot Me AndAlso String.Equals(s._name, value, StringComparison.OrdinalIgnoreCase)) Then
                    Throw New COMException("That name is already taken. Try a different one.", &H800A03EC)
                End If
                _name = value
            End Set
        End Property

        Public ReadOnly Property Index As Integer
            Get
                Return Book.SheetList.IndexOf(Me) + 1
            End Get
        End Property

        Public ReadOnly Property Type As XlSheetType
            Get
                Return XlSheetType.xlWorksheet
            End Get
        End Property

        Friend Sub SetVisibility(v As XlSheetVisibility)
            _visible = v
        End Sub

        Public Property Visible As XlSheetVisibility
            Get
                Return _visible
            End Get
            Set(value As XlSheetVisibility)
                If value <> XlSheetVisibility.xlSheetVisible AndAlso Book.SheetList.Where(Function(s) s._visible = XlSheetVisibility.xlSheetVisible).Count <= 1 AndAlso _visible = XlSheetVisibility.xlSheetVisible Then
                    Throw New COMException("Unable to set the Visible property of the Worksheet class", &H800A03EC)
                End If
                _visible = If(CInt(value) = 1, XlSheetVisibility.xlSheetVisible, value)
                If _visible <> XlSheetVisibility.xlSheetVisible AndAlso Book.ActiveSheetObj Is Me Then
                    Book.ActiveSheetObj = Book.SheetList.First(Function(s) s._visible = XlSheetVisibility.xlSheetVisible)
                End If
            End Set
        End Property

        ' ---- ranges ----

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, 1, 1, MaxRows, MaxCols)
            End Get
        End Property

        Public ReadOnly Property Rows As Range Implements _Worksheet.Rows
            Get
                Return New Range(Me, 1, 1, MaxRows, MaxCols, 1)
            End Get
        End Property

        Public ReadOnly Property Columns As Range Implements _Worksheet.Columns
            Get
                Return New Range(Me, 1, 1, MaxRows, MaxCols, 2)
            End Get
        End Property

        Public ReadOnly Property Range(Cell1 As Object, Optional Cell2 As Object = Nothing) As Range Implements _Worksheet.Range
            Get
                Return MakeRange(Cell1, Cell2, Nothing)
            End Get
        End Property

        Public ReadOnly Property UsedRange As Range
            Get
                If Store_.Count = 0 Then Return New Range(Me, 1, 1, 1, 1)
                Dim r1 = Integer.MaxValue, c1 = Integer.MaxValue, r2 = 0, c2 = 0
                For Each k In Store_.Keys
                    Dim r = KeyRow(k), c = KeyCol(k)
                    If r < r1 Then r1 = r
                    If r > r2 Then r2 = r
                    If c < c1 Then c1 = c
                    If c > c2 Then c2 = c
                Next
                For Each m In Merged
                    r2 = Math.Max(r2, m.R2) : c2 = Math.Max(c2, m.C2)
                Next
                Return New Range(Me, r1, c1, r2, c2)
            End Get
        End Property

        Friend Function MakeRange(Cell1 As Object, Cell2 As Object, rel As Range) As Range
            Dim a = If(TypeOf Cell1 Is Range, DirectCast(Cell1, Range), ParseAddress(CStr(Cell1), rel))
            If IsNo(Cell2) Then Return a
            Dim b = If(TypeOf Cell2 Is Range, DirectCast(Cell2, Range), ParseAddress(CStr(Cell2), rel))
            Dim all = a.Rects.Concat(b.Rects).ToList()
            Return New Range(a.Sheet, all.Min(Function(x) x.R1), all.Min(Function(x) x.C1), all.Max(Function(x) x.R2), all.Max(Function(x) x.C2))
        End Function

        ' An A1 reference, several areas, a sheet-qualified reference or a defined name.
        Friend Function ParseAddress(text As String, rel As Range) As Range
            Dim s = text.Trim()
            Dim target = Me
            Dim bang = s.LastIndexOf("!"c)
            If bang > 0 Then
                Dim sn = s.Substring(0, bang).Trim("'"c)
                If sn.Contains("]") Then sn = sn.Substring(sn.IndexOf("]"c) + 1)
                target = Book.SheetList.FirstOrDefault(Function(x) String.Equals(x.Name, sn, StringComparison.OrdinalIgnoreCase))
                If target Is Nothing Then Throw New COMException("Exception from HRESULT: 0x800A03EC", &H800A03EC)
                s = s.Substring(bang + 1)
            End If
            Dim rects As New List(Of Rect)
            For Each part In s.Split(","c)
                Dim a = ParseArea(part)
                If a Is Nothing Then
                    Dim nm = Book.Names.Find(part.Trim())
                    If nm IsNot Nothing AndAlso nm.RefersToRange IsNot Nothing Then
                        If parts1(s) Then Return nm.RefersToRange
                        rects.AddRange(nm.RefersToRange.Rects) : Continue For
                    End If
                    Throw New COMException("Exception from HRESULT: 0x800A03EC", &H800A03EC)
                End If
                If rel IsNot Nothing Then
                    Dim er = a.R1 = 1 AndAlso a.R2 = MaxRows, ec = a.C1 = 1 AndAlso a.C2 = MaxCols
                    a = New Rect(If(er, rel.A.R1, a.R1 + rel.A.R1 - 1), If(ec, rel.A.C1, a.C1 + rel.A.C1 - 1),
                                 If(er, rel.A.R2, a.R2 + rel.A.R1 - 1), If(ec, rel.A.C2, a.C2 + rel.A.C1 - 1))
                End If
                rects.Add(a)
            Next
            Return New Range(target, rects)
        End Function

        Private Shared Function parts1(s As String) As Boolean
            Return Not s.Contains(",")
        End Function

        ' ---- cell storage ----

        Friend Function CellAt(r As Integer, c As Integer, create As Boolean) As Cell
            Dim k = Key(r, c)
            Dim cell As Cell = Nothing
            If Store_.TryGetValue(k, cell) Then Return cell
            If Not create Then Return Nothing
            cell = New Cell With {.Fmt = RowColFmt(r, c)}
            Store_(k) = cell
            Return cell
        End Function

        Private Function RowColFmt(r As Integer, c As Integer) As CellFmt
            Return DefaultFmt.Clone()
        End Function

        Friend Iterator Function CellsIn(a As Rect, create As Boolean) As IEnumerable(Of KeyValuePair(Of Long, Cell))
            If create AndAlso CLng(a.Rows) * a.Cols <= 300000 Then
                For i = a.R1 To a.R2
                    For j = a.C1 To a.C2
                        Yield New KeyValuePair(Of Long, Cell)(Key(i, j), CellAt(i, j, True))
                    Next
                Next
            ElseIf CLng(a.Rows) * a.Cols <= Store_.Count * 4L Then
                For i = a.R1 To a.R2
                    For j = a.C1 To a.C2
                        Dim c = CellAt(i, j, False)
                        If c IsNot Nothing Then Yield New KeyValuePair(Of Long, Cell)(Key(i, j), c)
                    Next
                Next
            Else
                Dim keys = Store_.Keys.Where(Function(k) a.Contains(KeyRow(k), KeyCol(k))).ToList()
                keys.Sort()
                For Each k In keys
                    Yield New KeyValuePair(Of Long, Cell)(k, Store_(k))
                Next
            End If
        End Function

        Friend Sub Store(c As Cell, v As Object)
            If TypeOf v Is String AndAlso CStr(v).Length > 1 AndAlso CStr(v).StartsWith("=") Then
                c.Formula = CStr(v)
                Return
            End If
            c.Formula = Nothing
            c.Value = Coerce(v, c.Fmt.NumberFormat)
            c.Runs = Nothing
        End Sub

        Friend Function TextOf(c As Cell) As String
            If c Is Nothing Then Return ""
            If c.Value Is Nothing AndAlso c.Formula IsNot Nothing AndAlso Book.WindowObj.DisplayFormulas Then Return c.Formula
            Return FormatValue(c.Value, c.Fmt.NumberFormat)
        End Function

        Friend Sub RemoveCells(a As Rect)
            For Each kv In CellsIn(a, False).ToList()
                Store_.Remove(kv.Key)
            Next
        End Sub

        Friend Function IsBlank(r As Integer, c As Integer) As Boolean
            Dim x = CellAt(r, c, False)
            Return x Is Nothing OrElse x.IsEmpty
        End Function

        ' ---- geometry ----

        Friend Function RowHeightOf(r As Integer) As Double
            If HiddenRows.Contains(r) Then Return 0
            Dim h As Double
            Return If(RowH.TryGetValue(r, h), h, DefaultRowH)
        End Function

        Friend Function ColWidthOf(c As Integer) As Double
            If HiddenCols.Contains(c) Then Return 0
            Dim w As Double
            Return If(ColW.TryGetValue(c, w), w, DefaultColW)
        End Function

        Private Shared Function WidthPoints(chars As Double) As Double
            If chars <= 0 Then Return 0
            Return (Math.Truncate(chars * 7 + 0.5) + 5) * 0.75
        End Function

        Friend Function RowsHeight(r1 As Integer, r2 As Integer) As Double
            Dim sum = DefaultRowH * (r2 - r1 + 1)
            For Each kv In RowH
                If kv.Key >= r1 AndAlso kv.Key <= r2 Then sum += kv.Value - DefaultRowH
            Next
            For Each r In HiddenRows
                If r >= r1 AndAlso r <= r2 Then sum -= If(RowH.ContainsKey(r), RowH(r), DefaultRowH)
            Next
            Return sum
        End Function

        Friend Function ColsWidth(c1 As Integer, c2 As Integer) As Double
            Dim sum = WidthPoints(DefaultColW) * (c2 - c1 + 1)
            For Each kv In ColW
                If kv.Key >= c1 AndAlso kv.Key <= c2 Then sum += WidthPoints(kv.Value) - WidthPoints(DefaultColW)
            Next
            For Each c In HiddenCols
                If c >= c1 AndAlso c <= c2 Then sum -= WidthPoints(If(ColW.ContainsKey(c), ColW(c), DefaultColW))
            Next
            Return sum
        End Function

        ' ---- merging ----

        Friend Function MergedAt(r As Integer, c As Integer) As Rect
            Return Merged.FirstOrDefault(Function(m) m.Contains(r, c))
        End Function

        Friend Sub MergeRect(a As Rect)
            If a.Rows = 1 AndAlso a.Cols = 1 Then Return
            Dim big = Merged.Where(Function(m) m.Overlaps(a)).ToList()
            For Each m In big
                a = New Rect(Math.Min(a.R1, m.R1), Math.Min(a.C1, m.C1), Math.Max(a.R2, m.R2), Math.Max(a.C2, m.C2))
                Merged.Remove(m)
            Next
            Dim first = True
            For Each kv In CellsIn(a, False).ToList()
                If KeyRow(kv.Key) = a.R1 AndAlso KeyCol(kv.Key) = a.C1 Then Continue For
                kv.Value.Value = Nothing : kv.Value.Formula = Nothing
            Next
            Merged.Add(a)
        End Sub

        ' ---- End, CurrentRegion ----

        Friend Function EndFrom(r As Integer, c As Integer, d As XlDirection) As Range
            Dim dr = 0, dc = 0
            Select Case d
                Case XlDirection.xlUp : dr = -1
                Case XlDirection.xlDown : dr = 1
                Case XlDirection.xlToLeft : dc = -1
                Case Else : dc = 1
            End Select
            Dim filled As New SortedSet(Of Integer)
            For Each k In Store_.Keys
                If Store_(k).IsEmpty Then Continue For
                If dr <> 0 AndAlso KeyCol(k) = c Then filled.Add(KeyRow(k))
                If dc <> 0 AndAlso KeyRow(k) = r Then filled.Add(KeyCol(k))
            Next
            Dim pos = If(dr <> 0, r, c), step1 = If(dr <> 0, dr, dc), limit = If(dr <> 0, MaxRows, MaxCols)
            Dim nxt = pos + step1
            If nxt < 1 OrElse nxt > limit Then Return Cell1(r, c)
            If filled.Contains(pos) AndAlso filled.Contains(nxt) Then
                Do While nxt + step1 >= 1 AndAlso nxt + step1 <= limit AndAlso filled.Contains(nxt + step1)
                    nxt += step1
                Loop
            Else
                Dim cand = If(step1 > 0, filled.Where(Function(x) x > pos).DefaultIfEmpty(limit).Min(), filled.Where(Function(x) x < pos).DefaultIfEmpty(1).Max())
                nxt = cand
            End If
            Return If(dr <> 0, Cell1(nxt, c), Cell1(r, nxt))
        End Function

        Private Function Cell1(r As Integer, c As Integer) As Range
            Return New Range(Me, r, c, r, c)
        End Function

        Friend Function Region(a As Rect) As Range
            Dim r1 = a.R1, c1 = a.C1, r2 = a.R2, c2 = a.C2
            Dim grown = True
            Do While grown
                grown = False
                If r1 > 1 AndAlso Enumerable.Range(Math.Max(1, c1 - 1), c2 - c1 + 3).Where(Function(c) c <= MaxCols).Any(Function(c) Not IsBlank(r1 - 1, c)) Then r1 -= 1 : grown = True
                If r2 < MaxRows AndAlso Enumerable.Range(Math.Max(1, c1 - 1), c2 - c1 + 3).Where(Function(c) c <= MaxCols).Any(Function(c) Not IsBlank(r2 + 1, c)) Then r2 += 1 : grown = True
                If c1 > 1 AndAlso Enumerable.Range(Math.Max(1, r1 - 1), r2 - r1 + 3).Where(Function(r) r <= MaxRows).Any(Function(r) Not IsBlank(r, c1 - 1)) Then c1 -= 1 : grown = True
                If c2 < MaxCols AndAlso Enumerable.Range(Math.Max(1, r1 - 1), r2 - r1 + 3).Where(Function(r) r <= MaxRows).Any(Function(r) Not IsBlank(r, c2 + 1)) Then c2 += 1 : grown = True
            Loop
            Return New Range(Me, r1, c1, r2, c2)
        End Function

        ' ---- copy / paste / move ----

        Friend Sub Transfer(src As Range, dest As Range, what As XlPasteType, op As XlPasteSpecialOperation, skipBlanks As Boolean, transpose As Boolean,
                            Optional fillToRow As Integer = 0, Optional fillToCol As Integer = 0)
            Dim s = src.A, d = dest.A
            Dim ds = dest.Sheet
            Dim snap As New List(Of KeyValuePair(Of Long, Cell))
            For Each kv In src.Sheet.CellsIn(s, False)
                snap.Add(New KeyValuePair(Of Long, Cell)(kv.Key, kv.Value.Clone()))
                If kv.Value.Note IsNot Nothing Then snap(snap.Count - 1).Value.Note = kv.Value.Note
                snap(snap.Count - 1).Value.Link = kv.Value.Link
            Next
            Dim rowsN = If(fillToRow > 0, fillToRow - d.R1 + 1, s.Rows), colsN = If(fillToCol > 0, fillToCol - d.C1 + 1, s.Cols)
            If fillToRow > 0 Then colsN = s.Cols
            If fillToCol > 0 Then rowsN = s.Rows
            Dim lookup = snap.ToDictionary(Function(kv) kv.Key, Function(kv) kv.Value)
            Dim allFmt = what = XlPasteType.xlPasteAll OrElse what = XlPasteType.xlPasteAllUsingSourceTheme OrElse what = XlPasteType.xlPasteAllExceptBorders OrElse what = XlPasteType.xlPasteAllMergingConditionalFormats
            For i = 0 To rowsN - 1
                For j = 0 To colsN - 1
                    Dim sr = s.R1 + i Mod s.Rows, sc = s.C1 + j Mod s.Cols
                    Dim sc0 As Cell = Nothing
                    lookup.TryGetValue(Key(sr, sc), sc0)
                    If skipBlanks AndAlso (sc0 Is Nothing OrElse sc0.IsEmpty) Then Continue For
                    Dim tr = If(transpose, d.R1 + j, d.R1 + i), tc = If(transpose, d.C1 + i, d.C1 + j)
                    If sc0 Is Nothing AndAlso ds.CellAt(tr, tc, False) Is Nothing Then Continue For
                    Dim t = ds.CellAt(tr, tc, True)
                    Dim srcCell = If(sc0, New Cell With {.Fmt = ds.DefaultFmt.Clone()})
                    Dim formula = If(srcCell.Formula Is Nothing, Nothing, ShiftFormula(srcCell.Formula, tr - sr, tc - sc))
                    Select Case what
                        Case XlPasteType.xlPasteValues
                            PutValue(t, srcCell.Value, op)
                        Case XlPasteType.xlPasteValuesAndNumberFormats
                            PutValue(t, srcCell.Value, op) : t.Fmt.NumberFormat = srcCell.Fmt.NumberFormat
                        Case XlPasteType.xlPasteFormulas, XlPasteType.xlPasteFormulasAndNumberFormats
                            If formula IsNot Nothing Then t.Formula = formula : t.Value = srcCell.Value Else PutValue(t, srcCell.Value, op) : t.Formula = Nothing
                            If what = XlPasteType.xlPasteFormulasAndNumberFormats Then t.Fmt.NumberFormat = srcCell.Fmt.NumberFormat
                        Case XlPasteType.xlPasteFormats
                            t.Fmt = srcCell.Fmt.Clone()
                        Case XlPasteType.xlPasteComments
                            If srcCell.Note IsNot Nothing Then t.Note = New Comment(New Range(ds, tr, tc, tr, tc)) With {.Body = srcCell.Note.Body, .Author = srcCell.Note.Author}
                        Case XlPasteType.xlPasteValidation
                        Case XlPasteType.xlPasteColumnWidths
                        Case Else
                            If formula IsNot Nothing Then t.Formula = formula : t.Value = srcCell.Value Else PutValue(t, srcCell.Value, op) : t.Formula = Nothing
                            t.Fmt = srcCell.Fmt.Clone()
                            If what = XlPasteType.xlPasteAllExceptBorders Then t.Fmt.Borders = New BorderData(12) {}
                            t.Runs = srcCell.Runs
                            If srcCell.Note IsNot Nothing Then t.Note = New Comment(New Range(ds, tr, tc, tr, tc)) With {.Body = srcCell.Note.Body, .Author = srcCell.Note.Author}
                            If srcCell.Link IsNot Nothing Then t.Link = srcCell.Link.CopyTo(New Range(ds, tr, tc, tr, tc))
                    End Select
                Next
            Next
            If what = XlPasteType.xlPasteColumnWidths OrElse (allFmt AndAlso src.IsEntireCols) Then
                For j = 0 To s.Cols - 1
                    ds.ColW(If(transpose, d.C1, d.C1 + j)) = src.Sheet.ColWidthOf(s.C1 + j)
                Next
            End If
            If allFmt AndAlso src.IsEntireRows Then
                For i = 0 To s.Rows - 1
                    If src.Sheet.RowH.ContainsKey(s.R1 + i) Then ds.RowH(d.R1 + i) = src.Sheet.RowH(s.R1 + i)
                Next
            End If
            If (allFmt OrElse what = XlPasteType.xlPasteValidation) AndAlso Not transpose Then
                For Each v In src.Sheet.Validations.ToList()
                    Dim parts = v.Rects.Select(Function(x) x.Intersect(s)).Where(Function(x) x IsNot Nothing).
                        Select(Function(x) New Rect(x.R1 - s.R1 + d.R1, x.C1 - s.C1 + d.C1, x.R2 - s.R1 + d.R1, x.C2 - s.C1 + d.C1)).ToList()
                    If parts.Count > 0 Then ds.Validations.Add(v.CopyFor(parts))
                Next
            End If
            If (allFmt OrElse what = XlPasteType.xlPasteFormats) AndAlso Not transpose Then
                For Each m In src.Sheet.Merged.Where(Function(x) s.R1 <= x.R1 AndAlso x.R2 <= s.R2 AndAlso s.C1 <= x.C1 AndAlso x.C2 <= s.C2).ToList()
                    ds.MergeRect(New Rect(m.R1 - s.R1 + d.R1, m.C1 - s.C1 + d.C1, m.R2 - s.R1 + d.R1, m.C2 - s.C1 + d.C1))
                Next
            End If
        End Sub

        Private Shared Sub PutValue(t As Cell, v As Object, op As XlPasteSpecialOperation)
            t.Formula = Nothing
            If op = XlPasteSpecialOperation.xlPasteSpecialOperationNone OrElse Not (v Is Nothing OrElse TypeOf v Is Double) OrElse Not (t.Value Is Nothing OrElse TypeOf t.Value Is Double) Then
                If op = XlPasteSpecialOperation.xlPasteSpecialOperationNone OrElse v IsNot Nothing Then t.Value = v
                Return
            End If
            Dim a = ToDouble(t.Value), b = ToDouble(v)
            Select Case op
                Case XlPasteSpecialOperation.xlPasteSpecialOperationAdd : t.Value = a + b
                Case XlPasteSpecialOperation.xlPasteSpecialOperationSubtract : t.Value = a - b
                Case XlPasteSpecialOperation.xlPasteSpecialOperationMultiply : t.Value = a * b
                Case XlPasteSpecialOperation.xlPasteSpecialOperationDivide : t.Value = If(b = 0, CObj(New ErrorValue With {.Text = "#DIV/0!"}), a / b)
            End Select
        End Sub

        ' Relative A1 references in a formula move with the copy, as in Excel.
        Friend Shared Function ShiftFormula(f As String, dr As Integer, dc As Integer) As String
            If dr = 0 AndAlso dc = 0 Then Return f
            Dim parts = f.Split(""""c)
            For i = 0 To parts.Length - 1 Step 2
                parts(i) = Regex.Replace(parts(i), "(?<![A-Za-z0-9_.])(\$?)([A-Za-z]{1,3})(\$?)(\d+)(?![A-Za-z0-9_(])",
                    Function(m)
                        Dim c = ColNum(m.Groups(2).Value), r = CInt(m.Groups(4).Value)
                        If m.Groups(1).Value = "" Then c += dc
                        If m.Groups(3).Value = "" Then r += dr
                        If c < 1 OrElse r < 1 Then Return "#REF!"
                        Return m.Groups(1).Value & ColName(c) & m.Groups(3).Value & r
                    End Function)
            Next
            Return String.Join("""", parts)
        End Function

        Friend Sub MoveClear(src As Range, dest As Range)
            Dim s = src.A, d = dest.A
            For Each kv In src.Sheet.CellsIn(s, False).ToList()
                Dim r = KeyRow(kv.Key), c = KeyCol(kv.Key)
                If dest.Sheet Is src.Sheet AndAlso r - s.R1 + d.R1 <= d.R1 + s.Rows - 1 AndAlso New Rect(d.R1, d.C1, d.R1 + s.Rows - 1, d.C1 + s.Cols - 1).Contains(r, c) Then Continue For
                src.Sheet.Store_.Remove(kv.Key)
            Next
            src.Sheet.Merged.RemoveAll(Function(m) s.R1 <= m.R1 AndAlso m.R2 <= s.R2 AndAlso s.C1 <= m.C1 AndAlso m.C2 <= s.C2 AndAlso Not m.Overlaps(New Rect(d.R1, d.C1, d.R1 + s.Rows - 1, d.C1 + s.Cols - 1)))
        End Sub

        ' Insert (n > 0) or delete (n < 0) rows at r0 within columns c1..c2, moving the cells below.
        Friend Sub ShiftRows(r0 As Integer, c1 As Integer, c2 As Integer, n As Integer)
            Dim whole = c1 = 1 AndAlso c2 = MaxCols
            Dim moved As New Dictionary(Of Long, Cell)
            For Each kv In Store_
                Dim r = KeyRow(kv.Key), c = KeyCol(kv.Key)
                If c < c1 OrElse c > c2 OrElse r < r0 Then moved(kv.Key) = kv.Value : Continue For
                If n < 0 AndAlso r < r0 - n Then Continue For
                If r + n <= MaxRows Then moved(Key(r + n, c)) = kv.Value
            Next
            Store_.Clear()
            For Each kv In moved
                Store_(kv.Key) = kv.Value
            Next
            Dim newM As New List(Of Rect)
            For Each m In Merged
                If m.C2 < c1 OrElse m.C1 > c2 OrElse m.R2 < r0 Then newM.Add(m) : Continue For
                If m.R1 >= r0 Then
                    If n < 0 AndAlso m.R1 < r0 - n Then Continue For
                    newM.Add(New Rect(m.R1 + n, m.C1, m.R2 + n, m.C2))
                ElseIf whole Then
                    Dim r2 = If(n > 0, m.R2 + n, Math.Max(r0 - 1, m.R2 + n))
                    If r2 > m.R1 OrElse m.C2 > m.C1 Then newM.Add(New Rect(m.R1, m.C1, r2, m.C2))
                End If
            Next
            Merged.Clear() : Merged.AddRange(newM)
            If whole Then
                ShiftDict(RowH, r0, n)
                ShiftSet(HiddenRows, r0, n)
                If n > 0 AndAlso r0 > 1 Then
                    For Each kv In CellsIn(New Rect(r0 - 1, 1, r0 - 1, MaxCols), False).ToList()
                        For i = 0 To n - 1
                            CellAt(r0 + i, KeyCol(kv.Key), True).Fmt = kv.Value.Fmt.Clone()
                        Next
                    Next
                End If
            End If
        End Sub

        Friend Sub ShiftCols(c0 As Integer, r1 As Integer, r2 As Integer, n As Integer)
            Dim whole = r1 = 1 AndAlso r2 = MaxRows
            Dim moved As New Dictionary(Of Long, Cell)
            For Each kv In Store_
                Dim r = KeyRow(kv.Key), c = KeyCol(kv.Key)
                If r < r1 OrElse r > r2 OrElse c < c0 Then moved(kv.Key) = kv.Value : Continue For
                If n < 0 AndAlso c < c0 - n Then Continue For
                If c + n <= MaxCols Then moved(Key(r, c + n)) = kv.Value
            Next
            Store_.Clear()
            For Each kv In moved
                Store_(kv.Key) = kv.Value
            Next
            Dim newM As New List(Of Rect)
            For Each m In Merged
                If m.R2 < r1 OrElse m.R1 > r2 OrElse m.C2 < c0 Then newM.Add(m) : Continue For
                If m.C1 >= c0 Then
                    If n < 0 AndAlso m.C1 < c0 - n Then Continue For
                    newM.Add(New Rect(m.R1, m.C1 + n, m.R2, m.C2 + n))
                ElseIf whole Then
                    Dim c2 = If(n > 0, m.C2 + n, Math.Max(c0 - 1, m.C2 + n))
                    If c2 > m.C1 OrElse m.R2 > m.R1 Then newM.Add(New Rect(m.R1, m.C1, m.R2, c2))
                End If
            Next
            Merged.Clear() : Merged.AddRange(newM)
            If whole Then
                ShiftDict(ColW, c0, n)
                ShiftSet(HiddenCols, c0, n)
            End If
        End Sub

        Private Shared Sub ShiftDict(d As Dictionary(Of Integer, Double), at As Integer, n As Integer)
            Dim items = d.ToList()
            d.Clear()
            For Each kv In items
                If kv.Key < at Then
                    d(kv.Key) = kv.Value
                ElseIf n > 0 OrElse kv.Key >= at - n Then
                    d(kv.Key + n) = kv.Value
                End If
            Next
        End Sub

        Private Shared Sub ShiftSet(h As HashSet(Of Integer), at As Integer, n As Integer)
            Dim items = h.ToList()
            h.Clear()
            For Each x In items
                If x < at Then
                    h.Add(x)
                ElseIf n > 0 OrElse x >= at - n Then
                    h.Add(x + n)
                End If
            Next
        End Sub

        ' ---- find ----

        Friend Function FindIn(rng As Range, f As FindState, after As Range, backwards As Boolean) As Range
            Dim cands As New List(Of Long)
            For Each r In rng.Rects
                For Each kv In CellsIn(r, False)
                    If Matches(kv.Value, KeyRow(kv.Key), KeyCol(kv.Key), f) Then cands.Add(kv.Key)
                Next
                If f.What = "" AndAlso f.Format Then
                    For Each m In Merged.Where(Function(x) r.Contains(x.R1, x.C1))
                        If Not cands.Contains(Key(m.R1, m.C1)) AndAlso Application.FindFormat.Matches(Me, m.R1, m.C1) Then cands.Add(Key(m.R1, m.C1))
                    Next
                End If
            Next
            If cands.Count = 0 Then Return Nothing
            Dim ord = Function(k As Long) If(f.ByColumns, CLng(KeyCol(k)) * MaxRows * 2 + KeyRow(k), CLng(KeyRow(k)) * MaxCols * 2 + KeyCol(k))
            cands = cands.Distinct().OrderBy(ord).ToList()
            If backwards Then cands.Reverse()
            Dim start = If(after Is Nothing, Key(rng.A.R1, rng.A.C1), Key(after.A.R1, after.A.C1))
            Dim s = ord(start)
            Dim hit = If(backwards, cands.Where(Function(k) ord(k) < s).DefaultIfEmpty(-1).First(), cands.Where(Function(k) ord(k) > s).DefaultIfEmpty(-1).First())
            If hit = -1 Then hit = cands(0)
            Return Cell1(KeyRow(hit), KeyCol(hit))
        End Function

        Private Function Matches(c As Cell, r As Integer, col As Integer, f As FindState) As Boolean
            If f.Format AndAlso Not Application.FindFormat.Matches(Me, r, col) Then Return False
            Dim t As String
            If f.LookIn = XlFindLookIn.xlComments Then
                If c.Note Is Nothing Then Return False
                t = c.Note.Body
            ElseIf f.LookIn = XlFindLookIn.xlFormulas AndAlso c.Formula IsNot Nothing Then
                t = c.Formula
            Else
                If c.IsEmpty Then Return f.What = "" AndAlso f.Format
                t = TextOf(c)
                If f.LookIn = XlFindLookIn.xlFormulas AndAlso TypeOf c.Value Is Double Then t = CDbl(c.Value).ToString("R", System.Globalization.CultureInfo.InvariantCulture)
            End If
            If f.What = "" Then Return f.Format OrElse t <> ""
            Return Wildcard(f.What, f.LookAt = XlLookAt.xlWhole, f.MatchCase).IsMatch(t)
        End Function

        ' ---- special cells ----

        Friend Function Special(rng As Range, type As XlCellType, valueMask As Integer) As Range
            Dim used = UsedRange.A
            If type = XlCellType.xlCellTypeLastCell Then Return Cell1(used.R2, used.C2)
            Dim rects As New List(Of Rect)
            If type = XlCellType.xlCellTypeVisible Then
                For Each a In rng.Rects
                    Dim rowRuns = Runs(a.R1, a.R2, HiddenRows), colRuns = Runs(a.C1, a.C2, HiddenCols)
                    For Each rr In rowRuns
                        For Each cc In colRuns
                            rects.Add(New Rect(rr.Key, cc.Key, rr.Value, cc.Value))
                        Next
                    Next
                Next
            Else
                Dim hits As New List(Of Long)
                For Each a In rng.Rects
                    Dim b = If(rng.Rects.Count = 1 AndAlso a.Rows = 1 AndAlso a.Cols = 1, used, a.Intersect(used))
                    If b Is Nothing Then Continue For
                    If type = XlCellType.xlCellTypeBlanks Then
                        For i = b.R1 To b.R2
                            For j = b.C1 To b.C2
                                If IsBlank(i, j) Then hits.Add(Key(i, j))
                            Next
                        Next
                    Else
                        For Each kv In CellsIn(b, False)
                            Dim c = kv.Value
                            Dim ok As Boolean
                            Select Case type
                                Case XlCellType.xlCellTypeConstants : ok = c.Formula Is Nothing AndAlso c.Value IsNot Nothing AndAlso KindOk(c.Value, valueMask)
                                Case XlCellType.xlCellTypeFormulas : ok = c.Formula IsNot Nothing AndAlso KindOk(c.Value, valueMask)
                                Case XlCellType.xlCellTypeComments : ok = c.Note IsNot Nothing
                                Case XlCellType.xlCellTypeAllValidation, XlCellType.xlCellTypeSameValidation : ok = Validations.Any(Function(v) v.Rects.Any(Function(x) x.Contains(KeyRow(kv.Key), KeyCol(kv.Key))))
                                Case Else : ok = Conditions.Any(Function(fc) fc.Target.Rects.Any(Function(x) x.Contains(KeyRow(kv.Key), KeyCol(kv.Key))))
                            End Select
                            If ok Then hits.Add(kv.Key)
                        Next
                    End If
                Next
                hits.Sort()
                For Each k In hits
                    Dim r = KeyRow(k), c = KeyCol(k)
                    Dim last = If(rects.Count > 0, rects(rects.Count - 1), Nothing)
                    If last IsNot Nothing AndAlso last.R1 = r AndAlso last.R2 = r AndAlso last.C2 = c - 1 Then
                        rects(rects.Count - 1) = New Rect(r, last.C1, r, c)
                    Else
                        rects.Add(New Rect(r, c, r, c))
                    End If
                Next
                Dim merged As New List(Of Rect)
                For Each x In rects
                    Dim up = merged.FirstOrDefault(Function(m) m.C1 = x.C1 AndAlso m.C2 = x.C2 AndAlso m.R2 = x.R1 - 1)
                    If up IsNot Nothing Then merged(merged.IndexOf(up)) = New Rect(up.R1, up.C1, x.R2, x.C2) Else merged.Add(x)
                Next
                rects = merged
            End If
            If rects.Count = 0 Then Return Nothing
            Return New Range(Me, rects)
        End Function

        Private Shared Function KindOk(v As Object, mask As Integer) As Boolean
            If TypeOf v Is Double OrElse TypeOf v Is Date Then Return (mask And 1) <> 0
            If TypeOf v Is Boolean Then Return (mask And 4) <> 0
            If TypeOf v Is ErrorValue Then Return (mask And 16) <> 0
            Return (mask And 2) <> 0
        End Function

        Private Shared Function Runs(a As Integer, b As Integer, hidden As HashSet(Of Integer)) As List(Of KeyValuePair(Of Integer, Integer))
            Dim res As New List(Of KeyValuePair(Of Integer, Integer))
            Dim cuts = hidden.Where(Function(h) h >= a AndAlso h <= b).OrderBy(Function(h) h).ToList()
            Dim s = a
            For Each h In cuts
                If h > s Then res.Add(New KeyValuePair(Of Integer, Integer)(s, h - 1))
                s = h + 1
            Next
            If s <= b Then res.Add(New KeyValuePair(Of Integer, Integer)(s, b))
            Return res
        End Function

        ' ---- autofilter and sorting ----

        Friend Sub ApplyFilter(rng As Range, field As Object, c1 As Object, op As XlAutoFilterOperator, c2 As Object)
            If IsNo(field) Then
                If FilterRange IsNot Nothing AndAlso IsNo(c1) Then
                    ShowAll() : FilterRange = Nothing : FilterCriteria.Clear()
                    Return
                End If
            End If
            If FilterRange Is Nothing Then FilterRange = If(rng.Count = 1, Region(rng.A), New Range(Me, {rng.A}))
            If IsNo(field) Then Return
            Dim f = CInt(field)
            If IsNo(c1) AndAlso IsNo(c2) Then
                FilterCriteria.Remove(f)
            Else
                FilterCriteria(f) = New Filter With {.Criteria1 = c1, .Criteria2 = If(IsNo(c2), Nothing, c2), .Operator = op}
            End If
            Refilter()
        End Sub

        Friend Sub Refilter()
            Dim a = FilterRange.A
            For r = a.R1 + 1 To a.R2
                Dim show = True
                For Each kv In FilterCriteria
                    If Not kv.Value.Accepts(TextOf(CellAt(r, a.C1 + kv.Key - 1, False)), CellAt(r, a.C1 + kv.Key - 1, False)) Then show = False
                Next
                If show Then HiddenRows.Remove(r) Else HiddenRows.Add(r)
            Next
        End Sub

        Private Sub ShowAll()
            If FilterRange Is Nothing Then Return
            For r = FilterRange.A.R1 To FilterRange.A.R2
                HiddenRows.Remove(r)
            Next
        End Sub

        Friend Sub SortRows(a As Rect, keys As List(Of KeyValuePair(Of Integer, Boolean)), header As Boolean)
            Dim r0 = If(header, a.R1 + 1, a.R1)
            If r0 > a.R2 OrElse keys.Count = 0 Then Return
            Dim rows As New List(Of Dictionary(Of Integer, Cell))
            For r = r0 To a.R2
                Dim d As New Dictionary(Of Integer, Cell)
                For c = a.C1 To a.C2
                    Dim x = CellAt(r, c, False)
                    If x IsNot Nothing Then d(c) = x
                Next
                rows.Add(d)
            Next
            Dim cmp = Function(x As Dictionary(Of Integer, Cell), y As Dictionary(Of Integer, Cell)) As Integer
                          For Each k In keys
                              Dim res = CompareCells(If(x.ContainsKey(k.Key), x(k.Key), Nothing), If(y.ContainsKey(k.Key), y(k.Key), Nothing), k.Value)
                              If res <> 0 Then Return res
                          Next
                          Return 0
                      End Function
            Dim ordered = rows.Select(Function(d, i) New KeyValuePair(Of Integer, Dictionary(Of Integer, Cell))(i, d)).ToList()
            ordered.Sort(Function(x, y)
                             Dim res = cmp(x.Value, y.Value)
                             Return If(res <> 0, res, x.Key.CompareTo(y.Key))
                         End Function)
            For r = r0 To a.R2
                For c = a.C1 To a.C2
                    Store_.Remove(Key(r, c))
                Next
            Next
            For i = 0 To ordered.Count - 1
                For Each kv In ordered(i).Value
                    Store_(Key(r0 + i, kv.Key)) = kv.Value
                Next
            Next
        End Sub

        Private Shared Function CompareCells(a As Cell, b As Cell, desc As Boolean) As Integer
            Dim va = If(a Is Nothing, Nothing, a.Value), vb = If(b Is Nothing, Nothing, b.Value)
            If va Is Nothing AndAlso vb Is Nothing Then Return 0
            If va Is Nothing Then Return 1
            If vb Is Nothing Then Return -1
            Dim rank = Function(v As Object) If(TypeOf v Is Double OrElse TypeOf v Is Date, 0, If(TypeOf v Is String, 1, If(TypeOf v Is Boolean, 2, 3)))
            Dim res As Integer
            If rank(va) <> rank(vb) Then
                res = rank(va).CompareTo(rank(vb))
            ElseIf rank(va) = 0 Then
                res = ToDouble(va).CompareTo(ToDouble(vb))
            Else
                res = String.Compare(va.ToString(), vb.ToString(), StringComparison.CurrentCultureIgnoreCase)
            End If
            Return If(desc, -res, res)
        End Function

        ' ---- sheet members ----

        Public Sub Activate() Implements _Worksheet.Activate
            If Book.App.ActiveWorkbookObj IsNot Book Then Book.Activate()
            If Book.ActiveSheetObj Is Me Then Return
            Book.ActiveSheetObj = Me
            Book.App.RaiseSheetActivate(Me)
        End Sub

        Public Sub [Select](Optional Replace As Object = Nothing)
            Activate()
        End Sub

        Public Sub Delete()
            If Book.SheetList.Where(Function(s) s._visible = XlSheetVisibility.xlSheetVisible).Count <= 1 AndAlso _visible = XlSheetVisibility.xlSheetVisible Then
                Throw New COMException("A workbook must contain at least one visible worksheet.", &H800A03EC)
            End If
            Dim i = Book.SheetList.IndexOf(Me)
            Book.SheetList.Remove(Me)
            If Book.ActiveSheetObj Is Me Then
                Book.ActiveSheetObj = Book.SheetList.Skip(Math.Max(0, i - 1)).Concat(Book.SheetList).First(Function(s) s._visible = XlSheetVisibility.xlSheetVisible)
                Book.App.RaiseSheetActivate(Book.ActiveSheetObj)
            End If
        End Sub

        Public Sub Copy(Optional Before As Object = Nothing, Optional After As Object = Nothing)
            Dim target = If(TypeOf Before Is Worksheet, DirectCast(Before, Worksheet).Book, If(TypeOf After Is Worksheet, DirectCast(After, Worksheet).Book, Nothing))
            If target Is Nothing Then
                target = Book.App.WorkbookList.AddNew(1)
                Dim n0 = CloneTo(target)
                target.SheetList.Clear()
                target.SheetList.Add(n0)
                target.ActiveSheetObj = n0
                Return
            End If
            Dim n = CloneTo(target)
            target.Place(n, Before, After, False)
            n.Activate()
        End Sub

        Friend Function CloneTo(target As Workbook) As Worksheet
            Dim nm = _name
            Dim k = 2
            Do While target.SheetList.Any(Function(s) String.Equals(s._name, nm, StringComparison.OrdinalIgnoreCase))
                nm = _name & " (" & k & ")" : k += 1
            Loop
            Dim n As New Worksheet(target, nm)
            For Each kv In Store_
                Dim c = kv.Value.Clone()
                Dim kr = KeyRow(kv.Key), kc = KeyCol(kv.Key)
                If kv.Value.Note IsNot Nothing Then c.Note = New Comment(New Range(n, kr, kc, kr, kc)) With {.Body = kv.Value.Note.Body, .Author = kv.Value.Note.Author}
                If kv.Value.Link IsNot Nothing Then c.Link = kv.Value.Link.CopyTo(New Range(n, kr, kc, kr, kc))
                n.Store_(kv.Key) = c
            Next
            For Each kv In RowH : n.RowH(kv.Key) = kv.Value : Next
            For Each kv In ColW : n.ColW(kv.Key) = kv.Value : Next
            n.HiddenRows.UnionWith(HiddenRows) : n.HiddenCols.UnionWith(HiddenCols)
            n.Merged.AddRange(Merged.Select(Function(m) New Rect(m.R1, m.C1, m.R2, m.C2)))
            n.Validations.AddRange(Validations.Select(Function(v) v.CopyFor(v.Rects)))
            n.DefaultFmt = DefaultFmt.Clone() : n.DefaultRowH = DefaultRowH : n.DefaultColW = DefaultColW
            n._pageSetup = If(_pageSetup Is Nothing, Nothing, _pageSetup.Clone())
            n._visible = If(target Is Book, XlSheetVisibility.xlSheetVisible, _visible)
            n._visible = XlSheetVisibility.xlSheetVisible
            Return n
        End Function

        Public Sub Move(Optional Before As Object = Nothing, Optional After As Object = Nothing)
            If IsNo(Before) AndAlso IsNo(After) Then
                Copy()
                Book.SheetList.Remove(Me)
                If Book.ActiveSheetObj Is Me AndAlso Book.SheetList.Count > 0 Then Book.ActiveSheetObj = Book.SheetList(0)
                Return
            End If
            Dim target = If(TypeOf Before Is Worksheet, DirectCast(Before, Worksheet).Book, DirectCast(After, Worksheet).Book)
            If target Is Book Then
                Book.SheetList.Remove(Me)
                Book.Place(Me, Before, After, False)
            Else
                Dim n = CloneTo(target)
                target.Place(n, Before, After, False)
                Book.SheetList.Remove(Me)
                If Book.ActiveSheetObj Is Me AndAlso Book.SheetList.Count > 0 Then Book.ActiveSheetObj = Book.SheetList(0)
            End If
        End Sub

        Public Sub Paste(Optional Destination As Object = Nothing, Optional Link As Object = Nothing)
            Dim dest = If(TypeOf Destination Is Range, DirectCast(Destination, Range), If(Sel, New Range(Me, 1, 1, 1, 1)))
            If Book.App.ClipRange IsNot Nothing Then
                dest.PasteSpecial(XlPasteType.xlPasteAll)
                Return
            End If
            Try
                If Clipboard.ContainsData(XmlSpreadsheet.ClipboardFormat) Then
                    Transfer(XmlSpreadsheet.Parse(Book.App, Clipboard.GetData(XmlSpreadsheet.ClipboardFormat)), dest, XlPasteType.xlPasteAll, XlPasteSpecialOperation.xlPasteSpecialOperationNone, False, False)
                ElseIf Clipboard.ContainsImage() Then
                    Dim img = Clipboard.GetImage()
                    Dim s = Shapes.AddImage(img, dest.Left, dest.Top)
                ElseIf Clipboard.ContainsText() Then
                    Dim lines = Clipboard.GetText().TrimEnd(ControlChars.Cr, ControlChars.Lf).Split({vbCrLf, vbLf}, StringSplitOptions.None)
                    For i = 0 To lines.Length - 1
                        Dim cols = lines(i).Split(ControlChars.Tab)
                        For j = 0 To cols.Length - 1
                            If cols(j) <> "" Then Store(CellAt(dest.A.R1 + i, dest.A.C1 + j, True), cols(j))
                        Next
                    Next
                End If
            Catch ex As ExternalException
            End Try
        End Sub

        Public ReadOnly Property ProtectContents As Boolean
            Get
                Return _protected
            End Get
        End Property

        Friend Password As String = ""

        Public ReadOnly Property Protection As Protection = New Protection

        Public Sub Protect(Optional Password As Object = Nothing, Optional DrawingObjects As Object = Nothing, Optional Contents As Object = Nothing,
                           Optional Scenarios As Object = Nothing, Optional UserInterfaceOnly As Object = Nothing, Optional AllowFormattingCells As Object = Nothing,
                           Optional AllowFormattingColumns As Object = Nothing, Optional AllowFormattingRows As Object = Nothing, Optional AllowInsertingColumns As Object = Nothing,
                           Optional AllowInsertingRows As Object = Nothing, Optional AllowInsertingHyperlinks As Object = Nothing, Optional AllowDeletingColumns As Object = Nothing,
                           Optional AllowDeletingRows As Object = Nothing, Optional AllowSorting As Object = Nothing, Optional AllowFiltering As Object = Nothing,
                           Optional AllowUsingPivotTables As Object = Nothing)
            _protected = CBool(Arg(Contents, True))
            Me.Password = CStr(Arg(Password, ""))
            Protection.AllowFormattingCells = CBool(Arg(AllowFormattingCells, False))
        End Sub

        Public Sub Unprotect(Optional Password As Object = Nothing)
            If Me.Password <> "" AndAlso CStr(Arg(Password, "")) <> Me.Password Then Throw New COMException("The password you supplied is not correct.", &H800A03EC)
            _protected = False
            Me.Password = ""
        End Sub

        Public Property AutoFilterMode As Boolean
            Get
                Return FilterRange IsNot Nothing
            End Get
            Set(value As Boolean)
                If Not value Then ShowAll() : FilterRange = Nothing : FilterCriteria.Clear()
            End Set
        End Property

        Public ReadOnly Property FilterMode As Boolean
            Get
                Return FilterRange IsNot Nothing AndAlso FilterCriteria.Count > 0
            End Get
        End Property

        Public Sub ShowAllData()
            If Not FilterMode Then Throw New COMException("ShowAllData method of Worksheet class failed", &H800A03EC)
            ShowAll()
            FilterCriteria.Clear()
        End Sub

        Public ReadOnly Property AutoFilter As AutoFilter
            Get
                If FilterRange Is Nothing Then Return Nothing
                Return New AutoFilter(Me)
            End Get
        End Property

        Public ReadOnly Property Sort As Sort
            Get
                If _sort Is Nothing Then _sort = New Sort(Me)
                Return _sort
            End Get
        End Property

        Public ReadOnly Property PageSetup As PageSetup
            Get
                If _pageSetup Is Nothing Then _pageSetup = New PageSetup
                Return _pageSetup
            End Get
        End Property

        Public ReadOnly Property HPageBreaks As HPageBreaks
            Get
                Return New HPageBreaks(Me)
            End Get
        End Property

        Public ReadOnly Property VPageBreaks As VPageBreaks
            Get
                Return New VPageBreaks(Me)
            End Get
        End Property

        Public ReadOnly Property Shapes As Shapes
            Get
                Return New Shapes(Me)
            End Get
        End Property

        Public ReadOnly Property Hyperlinks As Hyperlinks
            Get
                Return New Hyperlinks(Me, Nothing)
            End Get
        End Property

        Public ReadOnly Property Comments As Comments
            Get
                Return New Comments(Me)
            End Get
        End Property

        Public ReadOnly Property Names As Names
            Get
                Return Book.Names
            End Get
        End Property

        Public Function OLEObjects(Optional Index As Object = Nothing) As Object
            Dim all = New Shapes(Me, Core_msoOLEControlObject)
            If IsNo(Index) Then Return all
            Return all.Item(Index)
        End Function

        Public Function Pictures(Optional Index As Object = Nothing) As Object
            Dim all = New Shapes(Me, Core_msoPicture)
            If IsNo(Index) Then Return all
            Return all.Item(Index)
        End Function

        Friend Const Core_msoPicture As Integer = 13
        Friend Const Core_msoOLEControlObject As Integer = 12

        Public Sub SetBackgroundPicture(Filename As String)
            BackgroundPicture = Filename
        End Sub

        Friend BackgroundPicture As String

        Public Sub PrintPreview(Optional EnableChanges As Object = Nothing)
            Book.App.PrintPreviewOf({Me})
        End Sub

        Public Sub PrintOut(Optional From As Object = Nothing, Optional [To] As Object = Nothing, Optional Copies As Object = Nothing, Optional Preview As Object = Nothing,
                            Optional ActivePrinter As Object = Nothing, Optional PrintToFile As Object = Nothing, Optional Collate As Object = Nothing, Optional PrToFileName As Object = Nothing)
            Book.App.PrintPreviewOf({Me})
        End Sub

        Public Sub ExportAsFixedFormat(Type As XlFixedFormatType, Optional Filename As Object = Nothing, Optional Quality As Object = Nothing, Optional IncludeDocProperties As Object = Nothing,
                                       Optional IgnorePrintAreas As Object = Nothing, Optional From As Object = Nothing, Optional [To] As Object = Nothing,
                                       Optional OpenAfterPublish As Object = Nothing, Optional FixedFormatExtClassPtr As Object = Nothing)
            PdfWriter.Write({Me}, CStr(Filename))
        End Sub

        Public Overrides Function ToString() As String
            Return _name
        End Function
    End Class
End Namespace
