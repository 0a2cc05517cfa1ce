' Stand-in for Excel (Microsoft.Office.Interop.Excel): PageSetup, page breaks, Sort, AutoFilter, Protection, Shapes, ListObject.
Imports System.Runtime.InteropServices

Namespace Microsoft.Office.Interop.Excel

    Public Class Graphic
        Public Property Filename As String = ""
        Public Property Width As Double
        Public Property Height As Double
        Public Property LockAspectRatio As Object = -1
    End Class

    Public Class Pages
        Private ReadOnly N As Integer
        Friend Sub New(n As Integer)
            Me.N = n
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return N
            End Get
        End Property
    End Class

    Public Class PageSetup
        Friend Sheet As Worksheet
        Public Property Zoom As Object = 100
        Public Property FitToPagesWide As Object = 1
        Public Property FitToPagesTall As Object = 1
        Public Property PrintArea As String = ""
        Public Property PrintTitleRows As String = ""
        Public Property PrintTitleColumns As String = ""
        Public Property LeftHeader As String = ""
        Public Property CenterHeader As String = ""
        Public Property RightHeader As String = ""
        Public Property LeftFooter As String = ""
        Public Property CenterFooter As String = ""
        Public Property RightFooter As String = ""
        Public Property LeftMargin As Double = 50.4
        Public Property RightMargin As Double = 50.4
        Public Property TopMargin As Double = 54
        Public Property BottomMargin As Double = 54
        Public Property HeaderMargin As Double = 21.6
        Public Property FooterMargin As Double = 21.6
        Public Property Orientation As XlPageOrientation = XlPageOrientation.xlPortrait
        Public Property PaperSize As XlPaperSize = XlPaperSize.xlPaperA4
        Public Property Order As XlOrder = XlOrder.xlDownThenOver
        Public Property CenterHorizontally As Boolean
        Public Property CenterVertically As Boolean
        Public Property BlackAndWhite As Boolean
        Public Property PrintGridlines As Boolean
        Public Property PrintHeadings As Boolean
        Public Property Draft As Boolean
        Public Property FirstPageNumber As Integer = Constants.xlAutomatic
        Public ReadOnly Property LeftHeaderPicture As New Graphic
        Public ReadOnly Property CenterHeaderPicture As New Graphic
        Public ReadOnly Property RightHeaderPicture As New Graphic
        Public ReadOnly Property LeftFooterPicture As New Graphic
        Public ReadOnly Property CenterFooterPicture As New Graphic
        Public ReadOnly Property RightFooterPicture As New Graphic

        Friend Function Clone() As PageSetup
            Return DirectCast(MemberwiseClone(), PageSetup)
        End Function

        ' Printable size of a page in points (A4 or Letter), with the margins off.
        Friend ReadOnly Property PageHeight As Double
            Get
                Dim h = If(PaperSize = XlPaperSize.xlPaperLetter, 792, If(PaperSize = XlPaperSize.xlPaperA3, 1190.5, 841.9))
                Dim w = If(PaperSize = XlPaperSize.xlPaperLetter, 612, If(PaperSize = XlPaperSize.xlPaperA3, 841.9, 595.3))
                If Orientation = XlPageOrientation.xlLandscape Then h = w
                Return (h - TopMargin - BottomMargin) * 100 / Math.Max(10, CDbl(If(TypeOf Zoom Is Boolean, 100, Zoom)))
            End Get
        End Property

        Friend ReadOnly Property PageWidth As Double
            Get
                Dim h = If(PaperSize = XlPaperSize.xlPaperLetter, 792, If(PaperSize = XlPaperSize.xlPaperA3, 1190.5, 841.9))
                Dim w = If(PaperSize = XlPaperSize.xlPaperLetter, 612, If(PaperSize = XlPaperSize.xlPaperA3, 841.9, 595.3))
                If Orientation = XlPageOrientation.xlLandscape Then w = h
                Return (w - LeftMargin - RightMargin) * 100 / Math.Max(10, CDbl(If(TypeOf Zoom Is Boolean, 100, Zoom)))
            End Get
        End Property

        Public ReadOnly Property Pages As Pages
            Get
                Return New Pages((Sheet.RowBreaks().Count + 1) * (Sheet.ColBreaks().Count + 1))
            End Get
        End Property
    End Class

    Partial Class Worksheet
        Friend ReadOnly Validations As New List(Of Validation)
        Friend SelShape As Shape

        Friend Function PrintRect() As Rect
            Dim pa = PageSetup.PrintArea
            If pa <> "" Then
                Try
                    Return ParseAddress(pa.TrimStart("="c), Nothing).A
                Catch ex As COMException
                End Try
            End If
            Return UsedRange.A
        End Function

        ' Manual breaks, then the automatic ones Excel would put where a page is full.
        Friend Function RowBreaks() As List(Of KeyValuePair(Of Integer, Boolean))
            Dim a = PrintRect()
            Dim res As New List(Of KeyValuePair(Of Integer, Boolean))
            Dim limit = PageSetup.PageHeight, used = 0.0
            For r = a.R1 To a.R2
                Dim h = RowHeightOf(r)
                If PageBreaksH.Contains(r) AndAlso r > a.R1 Then
                    res.Add(New KeyValuePair(Of Integer, Boolean)(r, True)) : used = 0
                ElseIf used + h > limit AndAlso r > a.R1 Then
                    res.Add(New KeyValuePair(Of Integer, Boolean)(r, False)) : used = 0
                End If
                used += h
            Next
            For Each m In PageBreaksH.Where(Function(x) x > a.R2)
                res.Add(New KeyValuePair(Of Integer, Boolean)(m, True))
            Next
            Return res
        End Function

        Friend Function ColBreaks() As List(Of KeyValuePair(Of Integer, Boolean))
            Dim a = PrintRect()
            Dim res As New List(Of KeyValuePair(Of Integer, Boolean))
            Dim limit = PageSetup.PageWidth, used = 0.0
            For c = a.C1 To a.C2
                Dim w = ColsWidth(c, c)
                If PageBreaksV.Contains(c) AndAlso c > a.C1 Then
                    res.Add(New KeyValuePair(Of Integer, Boolean)(c, True)) : used = 0
                ElseIf used + w > limit AndAlso c > a.C1 Then
                    res.Add(New KeyValuePair(Of Integer, Boolean)(c, False)) : used = 0
                End If
                used += w
            Next
            Return res
        End Function
    End Class

    Public Class HPageBreak
        Private ReadOnly Sheet As Worksheet
        Private ReadOnly Row As Integer
        Private ReadOnly Manual As Boolean
        Friend Sub New(ws As Worksheet, row As Integer, manual As Boolean)
            Sheet = ws : Me.Row = row : Me.Manual = manual
        End Sub
        Public ReadOnly Property Location As Range
            Get
                Return New Range(Sheet, Row, 1, Row, 1)
            End Get
        End Property
        Public ReadOnly Property Type As XlPageBreak
            Get
                Return If(Manual, XlPageBreak.xlPageBreakManual, XlPageBreak.xlPageBreakAutomatic)
            End Get
        End Property
        Public Sub Delete()
            Sheet.PageBreaksH.Remove(Row)
        End Sub
    End Class

    Public Class HPageBreaks
        Implements IEnumerable
        Private ReadOnly Sheet As Worksheet
        Friend Sub New(ws As Worksheet)
            Sheet = ws
        End Sub
        Private Function List() As List(Of HPageBreak)
            Return Sheet.RowBreaks().Select(Function(kv) New HPageBreak(Sheet, kv.Key, kv.Value)).ToList()
        End Function
        Public ReadOnly Property Count As Integer
            Get
                Return Sheet.RowBreaks().Count
            End Get
        End Property
        Default Public ReadOnly Property Item(Index As Integer) As HPageBreak
            Get
                Return List()(Index - 1)
            End Get
        End Property
        Public Function Add(Before As Object) As HPageBreak
            Dim r = DirectCast(Before, Range).A.R1
            If Not Sheet.PageBreaksH.Contains(r) Then Sheet.PageBreaksH.Add(r)
            Return New HPageBreak(Sheet, r, True)
        End Function
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List().GetEnumerator()
        End Function
    End Class

    Public Class VPageBreak
        Private ReadOnly Sheet As Worksheet
        Private ReadOnly Col As Integer
        Friend Sub New(ws As Worksheet, col As Integer)
            Sheet = ws : Me.Col = col
        End Sub
        Public ReadOnly Property Location As Range
            Get
                Return New Range(Sheet, 1, Col, 1, Col)
            End Get
        End Property
    End Class

    Public Class VPageBreaks
        Private ReadOnly Sheet As Worksheet
        Friend Sub New(ws As Worksheet)
            Sheet = ws
        End Sub
        Private Function List() As List(Of VPageBreak)
            Return Sheet.ColBreaks().Select(Function(kv) New VPageBreak(Sheet, kv.Key)).ToList()
        End Function
        Public ReadOnly Property Count As Integer
            Get
                Return Sheet.ColBreaks().Count
            End Get
        End Property
        Default Public ReadOnly Property Item(Index As Integer) As VPageBreak
            Get
                Return List()(Index - 1)
            End Get
        End Property
    End Class

    Public Class SortField
        Friend Key As Range
        Public Property Order As XlSortOrder = XlSortOrder.xlAscending
    End Class

    Public Class SortFields
        Friend ReadOnly List As New List(Of SortField)
        Public Function Add(Key As Range, Optional SortOn As Object = Nothing, Optional Order As Object = Nothing, Optional CustomOrder As Object = Nothing, Optional DataOption As Object = Nothing) As SortField
            Dim f As New SortField With {.Key = Key, .Order = CType(CInt(Arg(Order, XlSortOrder.xlAscending)), XlSortOrder)}
            List.Add(f)
            Return f
        End Function
        Public Sub Clear()
            List.Clear()
        End Sub
    End Class

    Public Class Sort
        Private ReadOnly Sheet As Worksheet
        Private _rng As Range
        Friend Sub New(ws As Worksheet)
            Sheet = ws
        End Sub
        Public ReadOnly Property SortFields As New SortFields
        Public Property Header As XlYesNoGuess = XlYesNoGuess.xlNo
        Public Sub SetRange(Rng As Range)
            _rng = Rng
        End Sub
        Public Sub Apply()
            If _rng Is Nothing Then Throw New COMException("The sort reference is not valid.", &H800A03EC)
            Dim a = _rng.A
            Dim keys = SortFields.List.Select(Function(f) New KeyValuePair(Of Integer, Boolean)(f.Key.A.C1, f.Order = XlSortOrder.xlDescending)).ToList()
            Dim hdr = Header = XlYesNoGuess.xlYes OrElse (Header = XlYesNoGuess.xlGuess AndAlso
                      Enumerable.Range(a.C1, a.Cols).All(Function(c) TypeOf If(Sheet.CellAt(a.R1, c, False)?.Value, "") Is String) AndAlso
                      keys.Any(Function(k) Not TypeOf If(Sheet.CellAt(a.R1 + 1, k.Key, False)?.Value, "") Is String))
            Sheet.SortRows(a, keys, hdr)
        End Sub
    End Class

    Public Class Filter
        Public Property Criteria1 As Object
        Public Property Criteria2 As Object
        Public Property [Operator] As XlAutoFilterOperator
        Public ReadOnly Property [On] As Boolean
            Get
                Return Criteria1 IsNot Nothing
            End Get
        End Property

        Friend Function Accepts(text As String, c As Cell) As Boolean
            If [Operator] = XlAutoFilterOperator.xlFilterValues AndAlso TypeOf Criteria1 Is Array Then
                For Each x In DirectCast(Criteria1, Array)
                    If x IsNot Nothing AndAlso Test(CStr(x), text, c) Then Return True
                Next
                Return False
            End If
            Dim a = Criteria1 Is Nothing OrElse Test(CStr(Criteria1), text, c)
            If Criteria2 Is Nothing Then Return a
            Dim b = Test(CStr(Criteria2), text, c)
            Return If([Operator] = XlAutoFilterOperator.xlOr, a OrElse b, a AndAlso b)
        End Function

        Private Shared Function Test(crit As String, text As String, c As Cell) As Boolean
            Dim op = "="
            For Each o In {"<>", ">=", "<=", "=", ">", "<"}
                If crit.StartsWith(o) Then op = o : crit = crit.Substring(o.Length) : Exit For
            Next
            Dim v = If(c Is Nothing, Nothing, c.Value)
            Dim d As Double
            If (op <> "=" AndAlso op <> "<>") OrElse (Double.TryParse(crit, d) AndAlso (TypeOf v Is Double OrElse TypeOf v Is Date)) Then
                If Double.TryParse(crit, d) AndAlso (TypeOf v Is Double OrElse TypeOf v Is Date) Then
                    Dim x = ToDouble(v)
                    Select Case op
                        Case "=" : Return x = d
                        Case "<>" : Return x <> d
                        Case ">" : Return x > d
                        Case "<" : Return x < d
                        Case ">=" : Return x >= d
                        Case Else : Return x <= d
                    End Select
                End If
                If op = ">" OrElse op = "<" OrElse op = ">=" OrElse op = "<=" Then
                    If v Is Nothing Then Return False
                    Dim cmp = String.Compare(text, crit, StringComparison.CurrentCultureIgnoreCase)
                    Return If(op = ">", cmp > 0, If(op = "<", cmp < 0, If(op = ">=", cmp >= 0, cmp <= 0)))
                End If
            End If
            Dim eq = If(crit = "", text = "", Wildcard(crit, True, False).IsMatch(text))
            Return If(op = "<>", Not eq, eq)
        End Function
    End Class

    Public Class Filters
        Private ReadOnly Sheet As Worksheet
        Friend Sub New(ws As Worksheet)
            Sheet = ws
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return Sheet.FilterRange.A.Cols
            End Get
        End Property
        Default Public ReadOnly Property Item(Index As Integer) As Filter
            Get
                Dim f As Filter = Nothing
                If Sheet.FilterCriteria.TryGetValue(Index, f) Then Return f
                Return New Filter
            End Get
        End Property
    End Class

    Public Class AutoFilter
        Private ReadOnly Sheet As Worksheet
        Friend Sub New(ws As Worksheet)
            Sheet = ws
        End Sub
        Public ReadOnly Property Range As Range
            Get
                Return Sheet.FilterRange
            End Get
        End Property
        Public ReadOnly Property Filters As Filters
            Get
                Return New Filters(Sheet)
            End Get
        End Property
    End Class

    Public Class Protection
        Public Property AllowFormattingCells As Boolean
    End Class

    ' Shape.Fill; Type is Office core MsoFillType, held as its number.
    Public Class FillFormat
        Public Property Type As Object = 1
        Public Property TextureTile As Object = 0
        Friend PictureFile As String
        Public Sub UserPicture(PictureFile As String)
            Me.PictureFile = PictureFile : Type = 6
        End Sub
    End Class

    Public Class LineFormat
        Public Property Visible As Object = -1
    End Class

    ' A drawing object on a sheet. Type and AutoShapeType are Office core enums (MsoShapeType, MsoAutoShapeType), held as numbers.
    Public Class Shape
        Friend ReadOnly Sheet As Worksheet
        Friend Kind As Integer
        Friend Note As Comment
        Friend Picture As Image
        Friend OrigW, OrigH As Double
        Private Shared _nextId As Integer = 1

        Friend Sub New(ws As Worksheet, kind As Integer)
            Sheet = ws
            Me.Kind = kind
            ID = _nextId : _nextId += 1
        End Sub

        Public ReadOnly Property ID As Integer
        Public Property Name As String = ""
        Public ReadOnly Property Type As Object
            Get
                Return Kind
            End Get
        End Property
        Public Property AutoShapeType As Object = 1
        Public Property Left As Double
        Public Property Top As Double
        Public Property Width As Double
        Public Property Height As Double
        Public Property Visible As Object = -1
        Public Property Placement As XlPlacement = XlPlacement.xlMoveAndSize
        Public Property LockAspectRatio As Object = 0
        Public ReadOnly Property Fill As New FillFormat
        Public ReadOnly Property Line As New LineFormat
        Public ReadOnly Property Parent As Object
            Get
                Return Sheet
            End Get
        End Property

        Private Function CellAtPoint(x As Double, y As Double) As Range
            Dim r = 1, acc = 0.0
            Do While r < MaxRows AndAlso acc + Sheet.RowHeightOf(r) <= y
                acc += Sheet.RowHeightOf(r) : r += 1
            Loop
            Dim c = 1
            acc = 0
            Do While c < MaxCols AndAlso acc + Sheet.ColsWidth(c, c) <= x
                acc += Sheet.ColsWidth(c, c) : c += 1
            Loop
            Return New Range(Sheet, r, c, r, c)
        End Function

        Public ReadOnly Property TopLeftCell As Range
            Get
                Return CellAtPoint(Left, Top)
            End Get
        End Property

        Public ReadOnly Property BottomRightCell As Range
            Get
                Return CellAtPoint(Left + Width, Top + Height)
            End Get
        End Property

        Public Sub Delete()
            If Note IsNot Nothing Then Note.Delete() : Return
            Sheet.ShapeList.Remove(Me)
        End Sub

        Public Function [Select](Optional Replace As Object = Nothing) As Object
            Sheet.SelShape = Me
            Return True
        End Function

        Public Sub Copy()
            Sheet.Application.ClipRange = Nothing
            CopyPicture()
        End Sub

        Public Sub CopyPicture(Optional Appearance As Object = Nothing, Optional Format As Object = Nothing)
            Try
                If Picture IsNot Nothing Then
                    Clipboard.SetImage(Picture)
                Else
                    Using bmp As New Bitmap(Math.Max(1, CInt(Width * 96 / 72)), Math.Max(1, CInt(Height * 96 / 72)))
                        Using g = Graphics.FromImage(bmp)
                            g.Clear(Color.White)
                            g.DrawRectangle(Pens.Black, 0, 0, bmp.Width - 1, bmp.Height - 1)
                        End Using
                        Clipboard.SetImage(bmp)
                    End Using
                End If
            Catch ex As Exception
            End Try
        End Sub

        Public Sub ScaleWidth(Factor As Single, RelativeToOriginalSize As Object, Optional Scale As Object = Nothing)
            Dim baseW = If(CInt(RelativeToOriginalSize) <> 0 AndAlso OrigW > 0, OrigW, Width)
            Dim w = baseW * Factor
            If CInt(LockAspectRatio) <> 0 AndAlso Width > 0 Then Height = Height * w / Width
            Width = w
        End Sub

        Public Sub ScaleHeight(Factor As Single, RelativeToOriginalSize As Object, Optional Scale As Object = Nothing)
            Dim baseH = If(CInt(RelativeToOriginalSize) <> 0 AndAlso OrigH > 0, OrigH, Height)
            Dim h = baseH * Factor
            If CInt(LockAspectRatio) <> 0 AndAlso Height > 0 Then Width = Width * h / Height
            Height = h
        End Sub

    End Class

    Public Class Shapes
        Implements IEnumerable
        Private ReadOnly Sheet As Worksheet
        Private ReadOnly KindFilter As Integer
        Friend Sub New(ws As Worksheet, Optional kind As Integer = 0)
            Sheet = ws
            KindFilter = kind
        End Sub
        Private Function List() As List(Of Shape)
            Dim all = Sheet.ShapeList.ToList()
            all.AddRange(New Comments(Sheet).Cast(Of Comment)().Select(Function(c) c.Shape))
            If KindFilter <> 0 Then all = all.Where(Function(s) s.Kind = KindFilter).ToList()
            Return all
        End Function
        Public ReadOnly Property Count As Integer
            Get
                Return List().Count
            End Get
        End Property
        Default Public ReadOnly Property Item(Index As Object) As Shape
            Get
                Dim l = List()
                If TypeOf Index Is String Then
                    Dim s = l.FirstOrDefault(Function(x) String.Equals(x.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
                    If s Is Nothing Then Throw New COMException("The item with the specified name wasn't found.", &H80070057)
                    Return s
                End If
                Dim i = CInt(Index)
                If i < 1 OrElse i > l.Count Then Throw New COMException("The index into the specified collection is out of bounds.", &H80070057)
                Return l(i - 1)
            End Get
        End Property

        Private Function AddKind(kind As Integer, prefix As String, left As Double, top As Double, width As Double, height As Double) As Shape
            Dim s As New Shape(Sheet, kind) With {.Left = left, .Top = top, .Width = width, .Height = height}
            s.Name = prefix & " " & s.ID
            s.OrigW = width : s.OrigH = height
            Sheet.ShapeList.Add(s)
            Return s
        End Function

        Public Function AddPicture(Filename As String, LinkToFile As Object, SaveWithDocument As Object, Left As Single, Top As Single, Width As Single, Height As Single) As Shape
            Dim img As Image = Nothing
            Try
                Using fs = System.IO.File.OpenRead(Filename)
                    img = New Bitmap(Image.FromStream(fs))
                End Using
            Catch ex As Exception
                Throw New COMException("The specified file wasn't found.", &H80070002)
            End Try
            Dim w = If(Width < 0, img.Width * 72.0 / 96, Width), h = If(Height < 0, img.Height * 72.0 / 96, Height)
            Dim s = AddKind(13, "Picture", Left, Top, w, h)
            s.Picture = img
            s.OrigW = img.Width * 72.0 / 96 : s.OrigH = img.Height * 72.0 / 96
            s.LockAspectRatio = -1
            Return s
        End Function

        Friend Function AddImage(img As Image, left As Double, top As Double) As Shape
            Dim s = AddKind(13, "Picture", left, top, img.Width * 72.0 / 96, img.Height * 72.0 / 96)
            s.Picture = img
            Return s
        End Function

        Public Function AddShape(Type As Object, Left As Single, Top As Single, Width As Single, Height As Single) As Shape
            Dim s = AddKind(1, "Shape", Left, Top, Width, Height)
            s.AutoShapeType = CInt(Type)
            Return s
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List().GetEnumerator()
        End Function
    End Class

    Public Class ShapeRange
        Implements IEnumerable
        Private ReadOnly List As List(Of Shape)
        Friend Sub New(items As IEnumerable(Of Shape))
            List = items.ToList()
        End Sub
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List.GetEnumerator()
        End Function
    End Class

    Public Class ListObject
        Friend Rng As Range
    End Class
End Namespace
