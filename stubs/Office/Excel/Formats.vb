' Stand-in for Excel (Microsoft.Office.Interop.Excel): Font, Interior, Borders, Characters, Comment, Validation, FormatConditions, Hyperlinks.
Imports System.Runtime.InteropServices

Namespace Microsoft.Office.Interop.Excel

    Public Class Font
        Private ReadOnly Target As Func(Of Boolean, IEnumerable(Of FontData))
        Friend Sub New(target As Func(Of Boolean, IEnumerable(Of FontData)))
            Me.Target = target
        End Sub
        Private ReadOnly Property F As FontData
            Get
                Return Target(False).First()
            End Get
        End Property
        Private Sub SetAll(a As Action(Of FontData))
            For Each x In Target(True)
                a(x)
            Next
        End Sub
        Public Property Name As Object
            Get
                Return F.Name
            End Get
            Set(value As Object)
                SetAll(Sub(x) x.Name = CStr(value))
            End Set
        End Property
        Public Property Size As Object
            Get
                Return F.Size
            End Get
            Set(value As Object)
                SetAll(Sub(x) x.Size = CDbl(value))
            End Set
        End Property
        Public Property Bold As Object
            Get
                Return F.Bold
            End Get
            Set(value As Object)
                SetAll(Sub(x) x.Bold = CBool(value))
            End Set
        End Property
        Public Property Superscript As Object
            Get
                Return F.Superscript
            End Get
            Set(value As Object)
                SetAll(Sub(x)
                           x.Superscript = CBool(value) : x.Subscript = x.Subscript AndAlso Not CBool(value)
                       End Sub)
            End Set
        End Property
        Public Property Subscript As Object
            Get
                Return F.Subscript
            End Get
            Set(value As Object)
                SetAll(Sub(x)
                           x.Subscript = CBool(value) : x.Superscript = x.Superscript AndAlso Not CBool(value)
                       End Sub)
            End Set
        End Property
        Public Property Underline As Object
            Get
                Return F.Underline
            End Get
            Set(value As Object)
                Dim u = If(TypeOf value Is Boolean, If(CBool(value), 2, -4142), CInt(value))
                SetAll(Sub(x) x.Underline = u)
            End Set
        End Property
        Public Property Color As Object
            Get
                Return F.Color
            End Get
            Set(value As Object)
                SetAll(Sub(x) x.Color = CInt(value))
            End Set
        End Property
        Public Property ColorIndex As Object
            Get
                Return If(F.Color = 0, XlColorIndex.xlColorIndexAutomatic, PaletteIndex(F.Color))
            End Get
            Set(value As Object)
                Dim i = CInt(value)
                SetAll(Sub(x) x.Color = If(i < 1, 0, PaletteColor(i)))
            End Set
        End Property
        Public Property FontStyle As Object
            Get
                Dim f0 = F
                If f0.Bold AndAlso f0.Italic Then Return "Bold Italic"
                If f0.Bold Then Return "Bold"
                If f0.Italic Then Return "Italic"
                Return "Regular"
            End Get
            Set(value As Object)
                Dim s = CStr(value).ToLowerInvariant()
                SetAll(Sub(x)
                           x.Bold = s.Contains("bold") OrElse s.Contains("粗")
                           x.Italic = s.Contains("italic") OrElse s.Contains("斜")
                       End Sub)
            End Set
        End Property
    End Class

    Public Class Interior
        Private ReadOnly Target As Func(Of Boolean, IEnumerable(Of CellFmt))
        Friend Sub New(target As Func(Of Boolean, IEnumerable(Of CellFmt)))
            Me.Target = target
        End Sub
        Private ReadOnly Property F As CellFmt
            Get
                Return Target(False).First()
            End Get
        End Property
        Private Sub SetAll(a As Action(Of CellFmt))
            For Each x In Target(True)
                a(x)
            Next
        End Sub
        Public Property Color As Object
            Get
                Return If(F.FillColor < 0, 16777215, F.FillColor)
            End Get
            Set(value As Object)
                SetAll(Sub(x)
                           x.FillColor = CInt(value) : x.ThemeColor = 0 : x.Pattern = 1
                       End Sub)
            End Set
        End Property
        Public Property ColorIndex As Object
            Get
                Return If(F.FillColor < 0, XlColorIndex.xlColorIndexNone, PaletteIndex(F.FillColor))
            End Get
            Set(value As Object)
                Dim i = CInt(value)
                SetAll(Sub(x)
                           x.FillColor = If(i < 1, -1, PaletteColor(i)) : x.ThemeColor = 0 : x.Pattern = If(i < 1, -4142, 1)
                       End Sub)
            End Set
        End Property
        Public Property ThemeColor As Object
            Get
                Return F.ThemeColor
            End Get
            Set(value As Object)
                SetAll(Sub(x)
                           x.ThemeColor = CInt(value) : x.FillColor = XlUtil.ThemeColor(x.ThemeColor, x.Tint) : x.Pattern = 1
                       End Sub)
            End Set
        End Property
        Public Property TintAndShade As Object
            Get
                Return F.Tint
            End Get
            Set(value As Object)
                SetAll(Sub(x)
                           x.Tint = CDbl(value)
                           If x.ThemeColor > 0 Then x.FillColor = XlUtil.ThemeColor(x.ThemeColor, x.Tint)
                       End Sub)
            End Set
        End Property
    End Class

    Public Class Borders
        Private ReadOnly Rng As Range
        Friend Sub New(r As Range)
            Rng = r
        End Sub
        Default Public ReadOnly Property Item(Index As XlBordersIndex) As Border
            Get
                Return New Border(Rng, CInt(Index))
            End Get
        End Property
        Private ReadOnly Property Grid As IEnumerable(Of Border)
            Get
                Return {7, 8, 9, 10, 11, 12}.Select(Function(i) New Border(Rng, i))
            End Get
        End Property
        Public Property LineStyle As Object
            Get
                Return New Border(Rng, 7).LineStyle
            End Get
            Set(value As Object)
                For Each b In Grid
                    b.LineStyle = value
                Next
            End Set
        End Property
        Public Property Weight As Object
            Get
                Return New Border(Rng, 7).Weight
            End Get
            Set(value As Object)
                For Each b In Grid
                    b.Weight = value
                Next
            End Set
        End Property
    End Class

    Public Class Border
        Private ReadOnly Rng As Range
        Private ReadOnly Index As Integer
        Friend Sub New(r As Range, index As Integer)
            Rng = r
            Me.Index = index
        End Sub

        ' The cell sides this border stands for: (cell rectangle, side index).
        Private Iterator Function Sides() As IEnumerable(Of KeyValuePair(Of Rect, Integer))
            For Each a In Rng.Rects
                Select Case Index
                    Case 7 : Yield New KeyValuePair(Of Rect, Integer)(New Rect(a.R1, a.C1, a.R2, a.C1), 7)
                    Case 10 : Yield New KeyValuePair(Of Rect, Integer)(New Rect(a.R1, a.C2, a.R2, a.C2), 10)
                    Case 8 : Yield New KeyValuePair(Of Rect, Integer)(New Rect(a.R1, a.C1, a.R1, a.C2), 8)
                    Case 9 : Yield New KeyValuePair(Of Rect, Integer)(New Rect(a.R2, a.C1, a.R2, a.C2), 9)
                    Case 11
                        If a.Cols > 1 Then
                            Yield New KeyValuePair(Of Rect, Integer)(New Rect(a.R1, a.C1, a.R2, a.C2 - 1), 10)
                            Yield New KeyValuePair(Of Rect, Integer)(New Rect(a.R1, a.C1 + 1, a.R2, a.C2), 7)
                        End If
                    Case 12
                        If a.Rows > 1 Then
                            Yield New KeyValuePair(Of Rect, Integer)(New Rect(a.R1, a.C1, a.R2 - 1, a.C2), 9)
                            Yield New KeyValuePair(Of Rect, Integer)(New Rect(a.R1 + 1, a.C1, a.R2, a.C2), 8)
                        End If
                    Case Else : Yield New KeyValuePair(Of Rect, Integer)(a, Index)
                End Select
            Next
        End Function

        Private Function First() As BorderData
            Dim s = Sides().FirstOrDefault()
            If s.Key Is Nothing Then Return New BorderData
            Dim c = Rng.Sheet.CellAt(s.Key.R1, s.Key.C1, False)
            If c Is Nothing OrElse c.Fmt.Borders(s.Value) Is Nothing Then Return New BorderData
            Return c.Fmt.Borders(s.Value)
        End Function

        Private Sub SetAll(a As Action(Of BorderData))
            For Each s In Sides().ToList()
                For Each kv In Rng.Sheet.CellsIn(s.Key, True).ToList()
                    a(kv.Value.Fmt.Border(s.Value))
                Next
            Next
        End Sub

        Public Property LineStyle As Object
            Get
                Return First().LineStyle
            End Get
            Set(value As Object)
                SetAll(Sub(b) b.LineStyle = CInt(value))
            End Set
        End Property
        Public Property Weight As Object
            Get
                Return First().Weight
            End Get
            Set(value As Object)
                SetAll(Sub(b)
                           b.Weight = CInt(value)
                           If b.LineStyle = -4142 Then b.LineStyle = 1
                       End Sub)
            End Set
        End Property
    End Class

    Public Class Characters
        Private ReadOnly Rng As Range
        Private ReadOnly Start, Length As Integer
        Friend Sub New(r As Range, start As Integer, length As Integer)
            Rng = r
            Me.Start = start
            Me.Length = length
        End Sub
        Private Function CellText() As String
            Return CStr(Rng.Text)
        End Function
        Public Property Text As String
            Get
                Dim t = CellText()
                If Start > t.Length Then Return ""
                Return t.Substring(Start - 1, Math.Min(Length, t.Length - Start + 1))
            End Get
            Set(value As String)
                Dim t = CellText()
                Dim s = Math.Min(Start - 1, t.Length)
                Dim n = Math.Min(Length, t.Length - s)
                Rng.Sheet.Store(Rng.Sheet.CellAt(Rng.A.R1, Rng.A.C1, True), t.Substring(0, s) & value & t.Substring(s + n))
            End Set
        End Property
        Public Function Delete() As Object
            Text = ""
            Return True
        End Function
        Public ReadOnly Property Font As Font
            Get
                Return New Font(Function(create) Fonts(create))
            End Get
        End Property
        Private Function Fonts(create As Boolean) As IEnumerable(Of FontData)
            Dim c = Rng.Sheet.CellAt(Rng.A.R1, Rng.A.C1, create)
            If c Is Nothing Then Return {Rng.Sheet.DefaultFmt.Font}
            If Start <= 1 AndAlso Start + Length - 1 >= CellText().Length Then Return {c.Fmt.Font}
            Dim run = If(c.Runs Is Nothing, Nothing, c.Runs.FirstOrDefault(Function(r) r.Start = Start AndAlso r.Length = Length))
            If run Is Nothing Then
                If Not create Then
                    Dim cover = If(c.Runs Is Nothing, Nothing, c.Runs.LastOrDefault(Function(r) r.Start <= Start AndAlso r.Start + r.Length >= Start + Length))
                    Return {If(cover Is Nothing, c.Fmt.Font, cover.Font)}
                End If
                If c.Runs Is Nothing Then c.Runs = New List(Of TextRun)
                run = New TextRun With {.Start = Start, .Length = Length, .Font = c.Fmt.Font.Clone()}
                c.Runs.Add(run)
            End If
            Return {run.Font}
        End Function
    End Class

    Public Class Comment
        Friend ReadOnly Anchor As Range
        Friend Body As String = ""
        Friend Author As String = Environment.UserName
        Private _shape As Shape
        Friend Sub New(anchor As Range)
            Me.Anchor = anchor
        End Sub
        Public Function Text(Optional Text_ As Object = Nothing, Optional Start As Object = Nothing, Optional Overwrite As Object = Nothing) As String
            If IsNo(Text_) Then Return Body
            Dim t = CStr(Text_)
            If IsNo(Start) Then
                Body = t
            Else
                Dim s = Math.Min(CInt(Start) - 1, Body.Length)
                If CBool(Arg(Overwrite, False)) Then
                    Body = Body.Substring(0, s) & t & If(s + t.Length < Body.Length, Body.Substring(s + t.Length), "")
                Else
                    Body = Body.Insert(s, t)
                End If
            End If
            Return Body
        End Function
        Public ReadOnly Property Parent As Object
            Get
                Return Anchor
            End Get
        End Property
        Public ReadOnly Property Shape As Shape
            Get
                If _shape Is Nothing Then
                    _shape = New Shape(Anchor.Sheet, 4) With {.Note = Me, .Name = "Comment " & Anchor.Address(False, False)}
                    _shape.Left = Anchor.Left + Anchor.Width + 10 : _shape.Top = Math.Max(0, Anchor.Top - 7) : _shape.Width = 108 : _shape.Height = 59.25
                End If
                Return _shape
            End Get
        End Property
        Public Sub Delete()
            Dim c = Anchor.Sheet.CellAt(Anchor.A.R1, Anchor.A.C1, False)
            If c IsNot Nothing AndAlso c.Note Is Me Then c.Note = Nothing
        End Sub
    End Class

    Public Class Comments
        Implements IEnumerable
        Private ReadOnly List As List(Of Comment)
        Friend Sub New(ws As Worksheet)
            List = ws.CellsIn(New Rect(1, 1, MaxRows, MaxCols), False).Where(Function(kv) kv.Value.Note IsNot Nothing).Select(Function(kv) kv.Value.Note).ToList()
        End Sub
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List.GetEnumerator()
        End Function
    End Class

    Public Class Validation
        Friend Target As Range
        Friend Rects As New List(Of Rect)
        Private _type As Integer = -1
        Public ReadOnly Property Type As Integer
            Get
                If _type < 0 Then Throw New COMException("Application-defined or object-defined error", &H800A03EC)
                Return _type
            End Get
        End Property
        Public Property Formula1 As String = ""
        Public Property InputMessage As String = ""
        Public Property ShowError As Boolean = True

        Friend Sub SetType(t As Integer)
            _type = t
        End Sub

        Public Sub Add(Type As XlDVType, Optional AlertStyle As Object = Nothing, Optional [Operator] As Object = Nothing, Optional Formula1 As Object = Nothing, Optional Formula2 As Object = Nothing)
            If _type >= 0 Then Throw New COMException("Application-defined or object-defined error", &H800A03EC)
            _type = CInt(Type)
            Me.Formula1 = CStr(Arg(Formula1, ""))
            For Each r In Target.Rects
                For Each v In Target.Sheet.Validations
                    v.Rects.RemoveAll(Function(x) r.R1 <= x.R1 AndAlso x.R2 <= r.R2 AndAlso r.C1 <= x.C1 AndAlso x.C2 <= r.C2)
                Next
                Rects.Add(r)
            Next
            Target.Sheet.Validations.RemoveAll(Function(v) v.Rects.Count = 0)
            Target.Sheet.Validations.Add(Me)
        End Sub

        Public Sub Delete()
            For Each v In Target.Sheet.Validations.ToList()
                For Each r In Target.Rects
                    v.Rects.RemoveAll(Function(x) x.Overlaps(r))
                Next
                If v.Rects.Count = 0 Then Target.Sheet.Validations.Remove(v) : v._type = -1
            Next
        End Sub

        Friend Function CopyFor(rects As IEnumerable(Of Rect)) As Validation
            Dim v = DirectCast(MemberwiseClone(), Validation)
            v.Rects = rects.ToList()
            Return v
        End Function
    End Class

    Public Class FormatConditions
        Implements IEnumerable
        Private ReadOnly Rng As Range
        Friend Sub New(r As Range)
            Rng = r
        End Sub
        Private ReadOnly Property List As List(Of FormatCondition)
            Get
                Return Rng.Sheet.Conditions.Where(Function(fc) fc.Target.Rects.Any(Function(a) Rng.Rects.Any(Function(b) a.Overlaps(b)))).ToList()
            End Get
        End Property
        Public Function Add(Type As XlFormatConditionType, Optional [Operator] As Object = Nothing, Optional Formula1 As Object = Nothing, Optional Formula2 As Object = Nothing,
                            Optional [String] As Object = Nothing, Optional TextOperator As Object = Nothing, Optional DateOperator As Object = Nothing,
                            Optional ScopeType As Object = Nothing) As FormatCondition
            Dim fc As New FormatCondition With {.Target = Rng, .Formula1 = CStr(Arg(Formula1, ""))}
            Rng.Sheet.Conditions.Add(fc)
            Return fc
        End Function
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List.GetEnumerator()
        End Function
    End Class

    Public Class FormatCondition
        Friend Target As Range
        Friend ReadOnly Fmt As New CellFmt With {.FillColor = -1}
        Public Property Formula1 As String
        Public Property StopIfTrue As Boolean
        Public ReadOnly Property Interior As Interior
            Get
                Return New Interior(Function(create) {Fmt})
            End Get
        End Property
        Public Sub Delete()
            Target.Sheet.Conditions.Remove(Me)
        End Sub
        Public Sub ModifyEx(Type As XlFormatConditionType, Optional [Operator] As Object = Nothing, Optional Formula1 As Object = Nothing, Optional Formula2 As Object = Nothing,
                            Optional [String] As Object = Nothing, Optional [Operator2] As Object = Nothing)
            Me.Formula1 = CStr(Arg(Formula1, ""))
        End Sub
        Public Sub SetFirstPriority()
            Target.Sheet.Conditions.Remove(Me)
            Target.Sheet.Conditions.Insert(0, Me)
        End Sub
    End Class

    Public Class Hyperlink
        Friend Anchor As Range
        Public Property Address As String = ""
        Public Property SubAddress As String = ""
        Public Property ScreenTip As String = ""
        Public ReadOnly Property Range As Range
            Get
                Return Anchor
            End Get
        End Property
        ' Every link here sits on a cell (Hyperlinks.Add takes a range).
        Public ReadOnly Property Type As Integer
            Get
                Return XlHyperlinkType.xlHyperlinkTypeRange
            End Get
        End Property
        Friend Function CopyTo(r As Range) As Hyperlink
            Dim h = DirectCast(MemberwiseClone(), Hyperlink)
            h.Anchor = r
            Return h
        End Function
    End Class

    Public Class Hyperlinks
        Implements IEnumerable
        Private ReadOnly Sheet As Worksheet
        Private ReadOnly Scope As Range
        Friend Sub New(ws As Worksheet, scope As Range)
            Sheet = ws
            Me.Scope = scope
        End Sub
        Private ReadOnly Property List As List(Of Hyperlink)
            Get
                Dim res As New List(Of Hyperlink)
                Dim rects = If(Scope Is Nothing, New List(Of Rect) From {New Rect(1, 1, MaxRows, MaxCols)}, Scope.Rects)
                For Each r In rects
                    For Each kv In Sheet.CellsIn(r, False)
                        If kv.Value.Link IsNot Nothing Then res.Add(kv.Value.Link)
                    Next
                Next
                Return res
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(Index As Object) As Hyperlink
            Get
                Return List(CInt(Index) - 1)
            End Get
        End Property
        Public Function Add(Anchor As Object, Address As String, Optional SubAddress As Object = Nothing, Optional ScreenTip As Object = Nothing, Optional TextToDisplay As Object = Nothing) As Object
            Dim h As New Hyperlink With {.Address = Address, .SubAddress = CStr(Arg(SubAddress, "")), .ScreenTip = CStr(Arg(ScreenTip, ""))}
            Dim r = DirectCast(Anchor, Range)
            h.Anchor = New Range(r.Sheet, r.A.R1, r.A.C1, r.A.R1, r.A.C1)
            Dim c = r.Sheet.CellAt(r.A.R1, r.A.C1, True)
            If Not IsNo(TextToDisplay) Then
                r.Sheet.Store(c, TextToDisplay)
            ElseIf c.IsEmpty Then
                r.Sheet.Store(c, If(Address <> "", Address, h.SubAddress))
            End If
            c.Fmt.Font.Color = &HC16305
            c.Fmt.Font.Underline = XlUnderlineStyle.xlUnderlineStyleSingle
            c.Link = h
            Return h
        End Function
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List.GetEnumerator()
        End Function
    End Class
End Namespace
