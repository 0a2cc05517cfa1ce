' Stand-in for Excel (Microsoft.Office.Interop.Excel): Range, Areas and the cell work behind them, in memory.
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions

Namespace Microsoft.Office.Interop.Excel

    <ComVisible(True)>
    Public Class Range
        Implements IEnumerable

        Friend ReadOnly Sheet As Worksheet
        Friend ReadOnly Rects As List(Of Rect)
        Friend Mode As Integer ' 0 cells, 1 rows, 2 columns

        Friend Sub New(sheet As Worksheet, rects As IEnumerable(Of Rect), Optional mode As Integer = 0)
            Me.Sheet = sheet
            Me.Rects = New List(Of Rect)(rects)
            Me.Mode = mode
        End Sub

        Friend Sub New(sheet As Worksheet, r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer, Optional mode As Integer = 0)
            Me.New(sheet, {New Rect(r1, c1, r2, c2)}, mode)
        End Sub

        Friend ReadOnly Property A As Rect
            Get
                Return Rects(0)
            End Get
        End Property

        Friend ReadOnly Property IsEntireRows As Boolean
            Get
                Return Rects.All(Function(x) x.C1 = 1 AndAlso x.C2 = MaxCols)
            End Get
        End Property

        Friend ReadOnly Property IsEntireCols As Boolean
            Get
                Return Rects.All(Function(x) x.R1 = 1 AndAlso x.R2 = MaxRows)
            End Get
        End Property

        Friend ReadOnly Property App As Application
            Get
                Return Sheet.Application
            End Get
        End Property

        ' Cells of the range, created where asked (for writing), else only those that exist.
        Friend Iterator Function EachCell(create As Boolean) As IEnumerable(Of KeyValuePair(Of Long, Cell))
            For Each r In Rects
                For Each kv In Sheet.CellsIn(r, create)
                    Yield kv
                Next
            Next
        End Function

        Friend Function Fmts(create As Boolean) As IEnumerable(Of CellFmt)
            If create Then Return EachCell(True).Select(Function(kv) kv.Value.Fmt).ToList()
            Dim c = Sheet.CellAt(A.R1, A.C1, False)
            Return {If(c Is Nothing, Sheet.DefaultFmt, c.Fmt)}
        End Function

        Friend Function FirstCell() As Cell
            Return Sheet.CellAt(A.R1, A.C1, False)
        End Function

        Friend Function Cell1(r As Integer, c As Integer) As Range
            Return New Range(Sheet, r, c, r, c)
        End Function

        ' ---- identity and geometry ----

        Public ReadOnly Property Application As Application
            Get
                Return App
            End Get
        End Property

        Public ReadOnly Property Parent As Object
            Get
                Return Sheet
            End Get
        End Property

        Public ReadOnly Property Worksheet As Worksheet
            Get
                Return Sheet
            End Get
        End Property

        Public ReadOnly Property Row As Integer
            Get
                Return A.R1
            End Get
        End Property

        Public ReadOnly Property Column As Integer
            Get
                Return A.C1
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                If Mode = 1 Then Return A.Rows
                If Mode = 2 Then Return A.Cols
                Return CInt(Rects.Sum(Function(x) CLng(x.Rows) * x.Cols))
            End Get
        End Property

        Public ReadOnly Property CountLarge As Object
            Get
                If Mode = 1 Then Return CLng(A.Rows)
                If Mode = 2 Then Return CLng(A.Cols)
                Return Rects.Sum(Function(x) CLng(x.Rows) * x.Cols)
            End Get
        End Property

        Public ReadOnly Property Address(Optional RowAbsolute As Object = Nothing, Optional ColumnAbsolute As Object = Nothing, Optional ReferenceStyle As Object = Nothing,
                                         Optional External As Object = Nothing, Optional RelativeTo As Object = Nothing) As String
            Get
                Dim ra = CBool(Arg(RowAbsolute, True)), ca = CBool(Arg(ColumnAbsolute, True))
                Dim r1c1 = CInt(Arg(ReferenceStyle, XlReferenceStyle.xlA1)) = XlReferenceStyle.xlR1C1
                Dim rr = 1, rc = 1
                If TypeOf RelativeTo Is Range Then rr = DirectCast(RelativeTo, Range).A.R1 : rc = DirectCast(RelativeTo, Range).A.C1
                Dim s = String.Join(",", Rects.Select(Function(x) AreaAddress(x, ra, ca, r1c1, rr, rc)))
                If CBool(Arg(External, False)) Then s = "[" & Sheet.Book.Name & "]" & Sheet.Name & "!" & s
                Return s
            End Get
        End Property

        Public ReadOnly Property AddressLocal(Optional RowAbsolute As Object = Nothing, Optional ColumnAbsolute As Object = Nothing, Optional ReferenceStyle As Object = Nothing,
                                              Optional External As Object = Nothing, Optional RelativeTo As Object = Nothing) As String
            Get
                Return Address(RowAbsolute, ColumnAbsolute, ReferenceStyle, External, RelativeTo)
            End Get
        End Property

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Sheet, Rects)
            End Get
        End Property

        Public ReadOnly Property Rows As Range
            Get
                Return New Range(Sheet, Rects, 1)
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return New Range(Sheet, Rects, 2)
            End Get
        End Property

        Public ReadOnly Property EntireRow As Range
            Get
                Return New Range(Sheet, Rects.Select(Function(x) New Rect(x.R1, 1, x.R2, MaxCols)), 1)
            End Get
        End Property

        Public ReadOnly Property EntireColumn As Range
            Get
                Return New Range(Sheet, Rects.Select(Function(x) New Rect(1, x.C1, MaxRows, x.C2)), 2)
            End Get
        End Property

        Public ReadOnly Property Areas As Areas
            Get
                Return New Areas(Me)
            End Get
        End Property

        Default Public Property Item(RowIndex As Object, Optional ColumnIndex As Object = Nothing) As Object
            Get
                Return GetItem(RowIndex, ColumnIndex)
            End Get
            Set(value As Object)
                GetItem(RowIndex, ColumnIndex).Value = value
            End Set
        End Property

        Friend Function GetItem(RowIndex As Object, ColumnIndex As Object) As Range
            If Not IsNo(ColumnIndex) Then
                Dim c = If(TypeOf ColumnIndex Is String AndAlso Not IsNumeric(ColumnIndex), ColNum(CStr(ColumnIndex)), CInt(ColumnIndex))
                Return Cell1(A.R1 + CInt(RowIndex) - 1, A.C1 + c - 1)
            End If
            If TypeOf RowIndex Is String AndAlso Not IsNumeric(RowIndex) Then
                Dim s = CStr(RowIndex)
                If Mode = 2 AndAlso Regex.IsMatch(s, "^\$?[A-Za-z]+$") Then s = s & ":" & s
                Dim r = Sheet.ParseAddress(s, Me)
                r.Mode = Mode
                Return r
            End If
            Dim i = CInt(RowIndex)
            If Mode = 1 Then Return New Range(Sheet, A.R1 + i - 1, A.C1, A.R1 + i - 1, A.C2, 1)
            If Mode = 2 Then Return New Range(Sheet, A.R1, A.C1 + i - 1, A.R2, A.C1 + i - 1, 2)
            Dim w = A.Cols
            Return Cell1(A.R1 + (i - 1) \ w, A.C1 + (i - 1) Mod w)
        End Function

        Public ReadOnly Property Range(Cell1 As Object, Optional Cell2 As Object = Nothing) As Range
            Get
                Return Sheet.MakeRange(Cell1, Cell2, Me)
            End Get
        End Property

        Public ReadOnly Property Offset(Optional RowOffset As Object = Nothing, Optional ColumnOffset As Object = Nothing) As Range
            Get
                Dim dr = CInt(Arg(RowOffset, 0)), dc = CInt(Arg(ColumnOffset, 0))
                Return New Range(Sheet, Rects.Select(Function(x) New Rect(x.R1 + dr, x.C1 + dc, x.R2 + dr, x.C2 + dc)))
            End Get
        End Property

        Public ReadOnly Property Resize(Optional RowSize As Object = Nothing, Optional ColumnSize As Object = Nothing) As Range
            Get
                Dim nr = CInt(Arg(RowSize, A.Rows)), nc = CInt(Arg(ColumnSize, A.Cols))
                Return New Range(Sheet, A.R1, A.C1, A.R1 + nr - 1, A.C1 + nc - 1)
            End Get
        End Property

        Public ReadOnly Property [End](Direction As XlDirection) As Range
            Get
                Return Sheet.EndFrom(A.R1, A.C1, Direction)
            End Get
        End Property

        Public ReadOnly Property MergeArea As Range
            Get
                Dim m = Sheet.MergedAt(A.R1, A.C1)
                If m Is Nothing Then Return If(Count = 1, Me, New Range(Sheet, {A}))
                Return New Range(Sheet, {m})
            End Get
        End Property

        Public Property MergeCells As Object
            Get
                Dim all = True, any = False
                For Each r In Rects
                    Dim inM = Sheet.Merged.Any(Function(m) m.Overlaps(r))
                    Dim full = Sheet.Merged.Any(Function(m) r.R1 >= m.R1 AndAlso r.R2 <= m.R2 AndAlso r.C1 >= m.C1 AndAlso r.C2 <= m.C2) OrElse
                               Sheet.Merged.Where(Function(m) m.Overlaps(r)).Sum(Function(m) CLng(m.Intersect(r).Rows) * m.Intersect(r).Cols) = CLng(r.Rows) * r.Cols
                    any = any OrElse inM
                    all = all AndAlso full
                Next
                If all Then Return True
                If Not any Then Return False
                Return DBNull.Value
            End Get
            Set(value As Object)
                If CBool(value) Then Merge() Else UnMerge()
            End Set
        End Property

        Public Sub Merge(Optional Across As Object = Nothing)
            For Each r In Rects.ToList()
                If CBool(Arg(Across, False)) Then
                    For i = r.R1 To r.R2
                        Sheet.MergeRect(New Rect(i, r.C1, i, r.C2))
                    Next
                Else
                    Sheet.MergeRect(r)
                End If
            Next
        End Sub

        Public Sub UnMerge()
            For Each r In Rects
                Sheet.Merged.RemoveAll(Function(m) m.Overlaps(r))
            Next
        End Sub

        Public ReadOnly Property Height As Double
            Get
                Return Sheet.RowsHeight(A.R1, A.R2)
            End Get
        End Property

        Public ReadOnly Property Width As Double
            Get
                Return Sheet.ColsWidth(A.C1, A.C2)
            End Get
        End Property

        Public ReadOnly Property Top As Double
            Get
                Return If(A.R1 = 1, 0, Sheet.RowsHeight(1, A.R1 - 1))
            End Get
        End Property

        Public ReadOnly Property Left As Double
            Get
                Return If(A.C1 = 1, 0, Sheet.ColsWidth(1, A.C1 - 1))
            End Get
        End Property

        Public Property RowHeight As Object
            Get
                Return Sheet.RowHeightOf(A.R1)
            End Get
            Set(value As Object)
                For Each r In Rects
                    If r.R1 = 1 AndAlso r.R2 = MaxRows Then
                        Sheet.DefaultRowH = CDbl(value) : Sheet.RowH.Clear()
                    Else
                        For i = r.R1 To r.R2
                            Sheet.RowH(i) = CDbl(value)
                        Next
                    End If
                Next
            End Set
        End Property

        Public Property ColumnWidth As Object
            Get
                Return Sheet.ColWidthOf(A.C1)
            End Get
            Set(value As Object)
                For Each r In Rects
                    If r.C1 = 1 AndAlso r.C2 = MaxCols Then
                        Sheet.DefaultColW = CDbl(value) : Sheet.ColW.Clear()
                    Else
                        For i = r.C1 To r.C2
                            Sheet.ColW(i) = CDbl(value)
                        Next
                    End If
                Next
            End Set
        End Property

        Public Property Hidden As Object
            Get
                If IsEntireCols OrElse Mode = 2 Then Return Enumerable.Range(A.C1, A.Cols).All(Function(c) Sheet.HiddenCols.Contains(c))
                Return Enumerable.Range(A.R1, A.Rows).All(Function(r) Sheet.HiddenRows.Contains(r))
            End Get
            Set(value As Object)
                Dim h = CBool(value)
                For Each r In Rects
                    If (r.R1 = 1 AndAlso r.R2 = MaxRows AndAlso Not (r.C1 = 1 AndAlso r.C2 = MaxCols)) OrElse Mode = 2 Then
                        For c = r.C1 To r.C2
                            If h Then Sheet.HiddenCols.Add(c) Else Sheet.HiddenCols.Remove(c)
                        Next
                    Else
                        For i = r.R1 To r.R2
                            If h Then Sheet.HiddenRows.Add(i) Else Sheet.HiddenRows.Remove(i)
                        Next
                    End If
                Next
            End Set
        End Property

        Public Sub AutoFit()
            If Mode = 1 OrElse (IsEntireRows AndAlso Not IsEntireCols) Then
                For Each r In Rects
                    For Each k In Sheet.RowH.Keys.Where(Function(x) x >= r.R1 AndAlso x <= r.R2).ToList()
                        Sheet.RowH.Remove(k)
                    Next
                Next
                Return
            End If
            For Each r In Rects
                Dim widths As New Dictionary(Of Integer, Double)
                For Each kv In Sheet.CellsIn(r, False)
                    Dim t = Sheet.TextOf(kv.Value)
                    If t = "" Then Continue For
                    Dim w = t.Sum(Function(ch) If(AscW(ch) > 255, 2.0, 1.0)) * kv.Value.Fmt.Font.Size / 11 + 1
                    Dim c = KeyCol(kv.Key)
                    If Not widths.ContainsKey(c) OrElse widths(c) < w Then widths(c) = w
                Next
                For Each kv In widths
                    Sheet.ColW(kv.Key) = Math.Min(255, kv.Value)
                Next
            Next
        End Sub

        ' ---- values ----

        Public Property Value(Optional RangeValueDataType As Object = Nothing) As Object
            Get
                If CInt(Arg(RangeValueDataType, 10)) = XlRangeValueDataType.xlRangeValueXMLSpreadsheet Then Return XmlSpreadsheet.Write(Me)
                Return GetValues()
            End Get
            Set(value As Object)
                SetValues(value, False)
            End Set
        End Property

        Private Function GetValues() As Object
            Dim conv = Function(c As Cell) As Object
                           If c Is Nothing Then Return Nothing
                           Dim v = c.Value
                           If TypeOf v Is ErrorValue Then Return CInt(CVErrValue(v.ToString())) Or &H800A0000 ' as COM hands it: an Integer, e.g. -2146826281 for #DIV/0!
                           Return v
                       End Function
            If A.Rows = 1 AndAlso A.Cols = 1 Then Return conv(FirstCell())
            Dim arr = Array.CreateInstance(GetType(Object), {A.Rows, A.Cols}, {1, 1})
            For Each kv In Sheet.CellsIn(A, False)
                arr.SetValue(conv(kv.Value), KeyRow(kv.Key) - A.R1 + 1, KeyCol(kv.Key) - A.C1 + 1)
            Next
            Return arr
        End Function

        Private Shared Function CVErrValue(t As String) As Object
            Select Case t
                Case "#DIV/0!" : Return XlCVError.xlErrDiv0
                Case "#N/A" : Return XlCVError.xlErrNA
                Case "#NAME?" : Return XlCVError.xlErrName
                Case "#NUM!" : Return XlCVError.xlErrNum
                Case "#REF!" : Return XlCVError.xlErrRef
                Case Else : Return XlCVError.xlErrValue
            End Select
        End Function

        Private Sub SetValues(v As Object, formulas As Boolean)
            Dim arr = TryCast(v, Array)
            If arr Is Nothing OrElse TypeOf v Is String Then
                If v Is Nothing OrElse (TypeOf v Is String AndAlso CStr(v) = "") Then
                    For Each kv In EachCell(False).ToList()
                        kv.Value.Value = Nothing : kv.Value.Formula = Nothing : kv.Value.Runs = Nothing
                    Next
                Else
                    For Each kv In EachCell(True).ToList()
                        Sheet.Store(kv.Value, v)
                    Next
                End If
            Else
                For Each r In Rects
                    For i = 0 To r.Rows - 1
                        For j = 0 To r.Cols - 1
                            Dim x As Object
                            If arr.Rank = 1 Then
                                x = If(j < arr.Length AndAlso (r.Rows = 1 OrElse True), arr.GetValue(arr.GetLowerBound(0) + j), Nothing)
                                If j >= arr.Length Then x = New ErrorValue With {.Text = "#N/A"}
                            ElseIf i < arr.GetLength(0) AndAlso j < arr.GetLength(1) Then
                                x = arr.GetValue(arr.GetLowerBound(0) + i, arr.GetLowerBound(1) + j)
                            Else
                                x = New ErrorValue With {.Text = "#N/A"}
                            End If
                            Dim c = Sheet.CellAt(r.R1 + i, r.C1 + j, x IsNot Nothing)
                            If c IsNot Nothing Then Sheet.Store(c, x)
                        Next
                    Next
                Next
            End If
            If Sheet.Book IsNot Nothing Then Sheet.Book.Saved = False
        End Sub

        Public Property Formula As Object
            Get
                Dim f = Function(c As Cell) As Object
                            If c Is Nothing Then Return ""
                            If c.Formula IsNot Nothing Then Return c.Formula
                            Return FormulaText(c.Value)
                        End Function
                If A.Rows = 1 AndAlso A.Cols = 1 Then Return f(FirstCell())
                Dim arr = Array.CreateInstance(GetType(Object), {A.Rows, A.Cols}, {1, 1})
                For i = 1 To A.Rows
                    For j = 1 To A.Cols
                        arr.SetValue(f(Sheet.CellAt(A.R1 + i - 1, A.C1 + j - 1, False)), i, j)
                    Next
                Next
                Return arr
            End Get
            Set(value As Object)
                SetValues(value, True)
            End Set
        End Property

        Private Shared Function FormulaText(v As Object) As String
            If v Is Nothing Then Return ""
            If TypeOf v Is Date Then Return CDate(v).ToString("yyyy/M/d")
            If TypeOf v Is Double Then Return CDbl(v).ToString("R", System.Globalization.CultureInfo.InvariantCulture)
            If TypeOf v Is Boolean Then Return If(CBool(v), "TRUE", "FALSE")
            Return v.ToString()
        End Function

        Public Property FormulaArray As Object
            Get
                Return Formula
            End Get
            Set(value As Object)
                Formula = value
            End Set
        End Property

        Public ReadOnly Property HasFormula As Object
            Get
                Dim n = 0, f = 0
                For Each r In Rects
                    For i = r.R1 To r.R2
                        For j = r.C1 To r.C2
                            n += 1
                            Dim c = Sheet.CellAt(i, j, False)
                            If c IsNot Nothing AndAlso c.Formula IsNot Nothing Then f += 1
                        Next
                    Next
                Next
                If f = 0 Then Return False
                If f = n Then Return True
                Return DBNull.Value
            End Get
        End Property

        Public ReadOnly Property Text As Object
            Get
                Dim c = FirstCell()
                Return If(c Is Nothing, "", Sheet.TextOf(c))
            End Get
        End Property

        Public Property NumberFormat As Object
            Get
                Return Fmts(False).First().NumberFormat
            End Get
            Set(value As Object)
                For Each f In Fmts(True)
                    f.NumberFormat = CStr(value)
                Next
            End Set
        End Property

        Public Property NumberFormatLocal As Object
            Get
                Return NumberFormat
            End Get
            Set(value As Object)
                NumberFormat = value
            End Set
        End Property

        Public Property HorizontalAlignment As Object
            Get
                Return Fmts(False).First().HAlign
            End Get
            Set(value As Object)
                For Each f In Fmts(True)
                    f.HAlign = CInt(value)
                Next
            End Set
        End Property

        Public Property VerticalAlignment As Object
            Get
                Return Fmts(False).First().VAlign
            End Get
            Set(value As Object)
                For Each f In Fmts(True)
                    f.VAlign = CInt(value)
                Next
            End Set
        End Property

        Public Property WrapText As Object
            Get
                Return Fmts(False).First().Wrap
            End Get
            Set(value As Object)
                For Each f In Fmts(True)
                    f.Wrap = CBool(value)
                Next
            End Set
        End Property

        Public Property ShrinkToFit As Object
            Get
                Return Fmts(False).First().Shrink
            End Get
            Set(value As Object)
                For Each f In Fmts(True)
                    f.Shrink = CBool(value)
                Next
            End Set
        End Property

        Public Property Locked As Object
            Get
                Return Fmts(False).First().Locked
            End Get
            Set(value As Object)
                For Each f In Fmts(True)
                    f.Locked = CBool(value)
                Next
            End Set
        End Property

        Public ReadOnly Property AllowEdit As Boolean
            Get
                Return Not Sheet.ProtectContents OrElse Not Fmts(False).First().Locked
            End Get
        End Property

        Public ReadOnly Property Font As Font
            Get
                Return New Font(Function(create) If(create, Fmts(True).Select(Function(f) f.Font), Fmts(False).Select(Function(f) f.Font)))
            End Get
        End Property

        Public ReadOnly Property Interior As Interior
            Get
                Return New Interior(AddressOf Fmts)
            End Get
        End Property

        Public ReadOnly Property Borders As Borders
            Get
                Return New Borders(Me)
            End Get
        End Property

        Public ReadOnly Property Characters(Optional Start As Object = Nothing, Optional Length As Object = Nothing) As Characters
            Get
                Dim s = CInt(Arg(Start, 1))
                Return New Characters(Me, s, CInt(Arg(Length, Math.Max(0, CStr(Text).Length - s + 1))))
            End Get
        End Property

        Public Property Name As Object
            Get
                Return Sheet.Book.Names.NameFor(Me)
            End Get
            Set(value As Object)
                Sheet.Book.Names.Add(CStr(value), Me)
            End Set
        End Property

        ' ---- selection ----

        Public Function [Select]() As Object
            Sheet.Activate()
            Sheet.Sel = Me
            Sheet.ActCell = Cell1(A.R1, A.C1)
            App.RaiseSelectionChange(Sheet, Me)
            Return True
        End Function

        Public Function Activate() As Object
            Sheet.Activate()
            If Sheet.Sel Is Nothing OrElse App.Intersect(Sheet.Sel, Cell1(A.R1, A.C1)) Is Nothing Then Return [Select]()
            Sheet.ActCell = Cell1(A.R1, A.C1)
            Return True
        End Function

        ' ---- clearing ----

        Public Function ClearContents() As Object
            SetValues(Nothing, False)
            Return True
        End Function

        Public Function ClearFormats() As Object
            For Each kv In EachCell(False).ToList()
                kv.Value.Fmt = Sheet.DefaultFmt.Clone() : kv.Value.Runs = Nothing
            Next
            Return True
        End Function

        Public Function Clear() As Object
            For Each r In Rects
                Sheet.RemoveCells(r)
                Sheet.Merged.RemoveAll(Function(m) m.Overlaps(r))
            Next
            Return True
        End Function

        Public Sub ClearComments()
            For Each kv In EachCell(False)
                kv.Value.Note = Nothing
            Next
        End Sub

        Public Function ClearNotes() As Object
            ClearComments()
            Return True
        End Function

        ' ---- comments, links, validation, conditions ----

        Public ReadOnly Property Comment As Comment
            Get
                Dim c = FirstCell()
                Return If(c Is Nothing, Nothing, c.Note)
            End Get
        End Property

        Public Function AddComment(Optional Text As Object = Nothing) As Comment
            Dim c = Sheet.CellAt(A.R1, A.C1, True)
            If c.Note IsNot Nothing Then Throw New COMException("Exception from HRESULT: 0x800A03EC", &H800A03EC)
            c.Note = New Comment(Cell1(A.R1, A.C1))
            If Not IsNo(Text) Then c.Note.Text(Text)
            Return c.Note
        End Function

        Public ReadOnly Property Hyperlinks As Hyperlinks
            Get
                Return New Hyperlinks(Sheet, Me)
            End Get
        End Property

        Public ReadOnly Property Validation As Validation
            Get
                Dim v = Sheet.Validations.FirstOrDefault(Function(x) x.Rects.Any(Function(r) r.Contains(A.R1, A.C1)))
                If v IsNot Nothing Then
                    v.Target = Me
                    Return v
                End If
                Return New Validation With {.Target = Me}
            End Get
        End Property

        Public ReadOnly Property FormatConditions As FormatConditions
            Get
                Return New FormatConditions(Me)
            End Get
        End Property

        Public ReadOnly Property ListObject As ListObject
            Get
                Return Sheet.ListObjects.FirstOrDefault(Function(l) l.Rng.A.Overlaps(A))
            End Get
        End Property

        ' ---- copy, paste, insert, delete ----

        Public Function Copy(Optional Destination As Object = Nothing) As Object
            If IsNo(Destination) Then
                App.ClipRange = Me : App.ClipCut = False
                App.PutOnClipboard(Me)
            Else
                Sheet.Transfer(Me, DirectCast(Destination, Range), XlPasteType.xlPasteAll, XlPasteSpecialOperation.xlPasteSpecialOperationNone, False, False)
            End If
            Return True
        End Function

        Public Function Cut(Optional Destination As Object = Nothing) As Object
            If IsNo(Destination) Then
                App.ClipRange = Me : App.ClipCut = True
                App.PutOnClipboard(Me)
            Else
                Sheet.Transfer(Me, DirectCast(Destination, Range), XlPasteType.xlPasteAll, XlPasteSpecialOperation.xlPasteSpecialOperationNone, False, False)
                Sheet.MoveClear(Me, DirectCast(Destination, Range))
            End If
            Return True
        End Function

        Public Function PasteSpecial(Optional Paste As XlPasteType = XlPasteType.xlPasteAll, Optional Operation As XlPasteSpecialOperation = XlPasteSpecialOperation.xlPasteSpecialOperationNone,
                                     Optional SkipBlanks As Object = Nothing, Optional Transpose As Object = Nothing) As Object
            If App.ClipRange Is Nothing Then Throw New COMException("PasteSpecial method of Range class failed", &H800A03EC)
            Sheet.Transfer(App.ClipRange, Me, Paste, Operation, CBool(Arg(SkipBlanks, False)), CBool(Arg(Transpose, False)))
            If App.ClipCut Then Sheet.MoveClear(App.ClipRange, Me) : App.CutCopyMode = 0
            Return True
        End Function

        Public Function Insert(Optional Shift As Object = Nothing, Optional CopyOrigin As Object = Nothing) As Object
            For Each r In Rects
                If r.C1 = 1 AndAlso r.C2 = MaxCols Then
                    Sheet.ShiftRows(r.R1, 1, MaxCols, r.Rows)
                ElseIf r.R1 = 1 AndAlso r.R2 = MaxRows Then
                    Sheet.ShiftCols(r.C1, 1, MaxRows, r.Cols)
                ElseIf CInt(Arg(Shift, If(r.Rows <= r.Cols, XlInsertShiftDirection.xlShiftDown, XlInsertShiftDirection.xlShiftToRight))) = XlInsertShiftDirection.xlShiftToRight Then
                    Sheet.ShiftCols(r.C1, r.R1, r.R2, r.Cols)
                Else
                    Sheet.ShiftRows(r.R1, r.C1, r.C2, r.Rows)
                End If
            Next
            Return True
        End Function

        Public Function Delete(Optional Shift As Object = Nothing) As Object
            For Each r In Rects.OrderByDescending(Function(x) x.R1).ThenByDescending(Function(x) x.C1)
                If r.C1 = 1 AndAlso r.C2 = MaxCols Then
                    Sheet.ShiftRows(r.R1, 1, MaxCols, -r.Rows)
                ElseIf r.R1 = 1 AndAlso r.R2 = MaxRows Then
                    Sheet.ShiftCols(r.C1, 1, MaxRows, -r.Cols)
                ElseIf CInt(Arg(Shift, If(r.Rows <= r.Cols, XlDeleteShiftDirection.xlShiftUp, XlDeleteShiftDirection.xlShiftToLeft))) = XlDeleteShiftDirection.xlShiftToLeft Then
                    Sheet.ShiftCols(r.C1, r.R1, r.R2, -r.Cols)
                Else
                    Sheet.ShiftRows(r.R1, r.C1, r.C2, -r.Rows)
                End If
            Next
            Return True
        End Function

        Public Function AutoFill(Destination As Range, Optional Type As XlAutoFillType = XlAutoFillType.xlFillDefault) As Object
            Dim d = Destination.A, s = A
            If d.Cols = s.Cols Then
                For i = 0 To d.Rows - 1 Step s.Rows
                    Dim t = New Range(Sheet, d.R1 + i, d.C1, d.R1 + i, d.C1)
                    If d.R1 + i <> s.R1 Then Sheet.Transfer(Me, t, XlPasteType.xlPasteAll, XlPasteSpecialOperation.xlPasteSpecialOperationNone, False, False, d.R2)
                Next
            Else
                For j = 0 To d.Cols - 1 Step s.Cols
                    Dim t = New Range(Sheet, d.R1, d.C1 + j, d.R1, d.C1 + j)
                    If d.C1 + j <> s.C1 Then Sheet.Transfer(Me, t, XlPasteType.xlPasteAll, XlPasteSpecialOperation.xlPasteSpecialOperationNone, False, False, 0, d.C2)
                Next
            End If
            Return True
        End Function

        ' ---- find, replace, special cells, filter, sort ----

        Public Function Find(What As Object, Optional After As Object = Nothing, Optional LookIn As Object = Nothing, Optional LookAt As Object = Nothing,
                             Optional SearchOrder As Object = Nothing, Optional SearchDirection As XlSearchDirection = XlSearchDirection.xlNext,
                             Optional MatchCase As Object = Nothing, Optional MatchByte As Object = Nothing, Optional SearchFormat As Object = Nothing) As Range
            Dim f = App.LastFind
            f.What = If(IsNo(What), "", CStr(What))
            If Not IsNo(LookIn) Then f.LookIn = CInt(LookIn)
            If Not IsNo(LookAt) Then f.LookAt = CInt(LookAt)
            If Not IsNo(SearchOrder) Then f.ByColumns = CInt(SearchOrder) = XlSearchOrder.xlByColumns
            f.MatchCase = CBool(Arg(MatchCase, False))
            f.Format = CBool(Arg(SearchFormat, False))
            Return Sheet.FindIn(Me, f, TryCast(After, Range), SearchDirection = XlSearchDirection.xlPrevious)
        End Function

        Public Function FindNext(Optional After As Object = Nothing) As Range
            Return Sheet.FindIn(Me, App.LastFind, TryCast(After, Range), False)
        End Function

        Public Function Replace(What As Object, Replacement As Object, Optional LookAt As Object = Nothing, Optional SearchOrder As Object = Nothing,
                                Optional MatchCase As Object = Nothing, Optional MatchByte As Object = Nothing, Optional SearchFormat As Object = Nothing,
                                Optional ReplaceFormat As Object = Nothing) As Boolean
            Dim whole = CInt(Arg(LookAt, XlLookAt.xlPart)) = XlLookAt.xlWhole
            Dim rx = Wildcard(CStr(What), whole, CBool(Arg(MatchCase, False)))
            Dim rep = CStr(Arg(Replacement, "")).Replace("$", "$$")
            For Each kv In EachCell(False).ToList()
                Dim c = kv.Value
                If c.IsEmpty Then Continue For
                If CBool(Arg(SearchFormat, False)) AndAlso Not App.FindFormat.Matches(Sheet, KeyRow(kv.Key), KeyCol(kv.Key)) Then Continue For
                Dim t = If(c.Formula, FormulaText(c.Value))
                If Not rx.IsMatch(t) Then Continue For
                Dim n = rx.Replace(t, rep)
                Sheet.Store(c, n)
            Next
            Return True
        End Function

        Public Function SpecialCells(Type As XlCellType, Optional Value As Object = Nothing) As Range
            Dim r = Sheet.Special(Me, Type, CInt(Arg(Value, 23)))
            If r Is Nothing Then Throw New COMException("No cells were found.", &H800A03EC)
            Return r
        End Function

        Public Function AutoFilter(Optional Field As Object = Nothing, Optional Criteria1 As Object = Nothing, Optional [Operator] As XlAutoFilterOperator = XlAutoFilterOperator.xlAnd,
                                   Optional Criteria2 As Object = Nothing, Optional VisibleDropDown As Object = Nothing) As Object
            Sheet.ApplyFilter(Me, Field, Criteria1, [Operator], Criteria2)
            Return True
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Parts().GetEnumerator()
        End Function

        Private Iterator Function Parts() As IEnumerable(Of Range)
            For Each r In Rects
                If Mode = 1 Then
                    For i = r.R1 To r.R2
                        Yield New Range(Sheet, i, r.C1, i, r.C2, 1)
                    Next
                ElseIf Mode = 2 Then
                    For j = r.C1 To r.C2
                        Yield New Range(Sheet, r.R1, j, r.R2, j, 2)
                    Next
                Else
                    For i = r.R1 To r.R2
                        For j = r.C1 To r.C2
                            Yield Cell1(i, j)
                        Next
                    Next
                End If
            Next
        End Function

        Public Overrides Function Equals(obj As Object) As Boolean
            Dim o = TryCast(obj, Range)
            If o Is Nothing Then Return False
            Return o.Sheet Is Sheet AndAlso o.Rects.Count = Rects.Count AndAlso Enumerable.Range(0, Rects.Count).All(Function(i) o.Rects(i).Same(Rects(i)))
        End Function

        Public Overrides Function GetHashCode() As Integer
            Return Sheet.GetHashCode() Xor A.R1 * 31 Xor A.C1
        End Function
    End Class

    Public Class Areas
        Implements IEnumerable
        Private ReadOnly Rng As Range
        Friend Sub New(r As Range)
            Rng = r
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return Rng.Rects.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(Index As Integer) As Range
            Get
                Return New Range(Rng.Sheet, {Rng.Rects(Index - 1)})
            End Get
        End Property
        Public ReadOnly Property Parent As Object
            Get
                Return Rng
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Rng.Rects.Select(Function(r) New Range(Rng.Sheet, {r})).GetEnumerator()
        End Function
    End Class
End Namespace
