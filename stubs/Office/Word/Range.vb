' Stand-in for Word (Microsoft.Office.Interop.Word): ranges, the selection, Find, fonts and tables over the
' in-memory document (see Document.vb).
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions

Namespace Microsoft.Office.Interop.Word
    Public Class Range
        Friend ReadOnly Doc As Document
        Friend Cell As WCell
        Public Property Start As Integer
        Public Property [End] As Integer

        Friend Sub New(doc As Document, start As Integer, [end] As Integer)
            Me.Doc = doc : Me.Start = start : Me.End = [end]
        End Sub

        Public Property Text As String
            Get
                Dim all = Doc.Layout().Text.ToString()
                Dim a = Math.Min(Start, all.Length), b = Math.Min(Math.Max([End], a), all.Length)
                Return all.Substring(a, b - a)
            End Get
            Set(value As String)
                If Cell IsNot Nothing Then
                    ' A cell's text replaces all it holds, nested tables too.
                    Cell.Blocks.Clear()
                    For Each line In value.TrimEnd(ChrW(7)).TrimEnd(CChar(vbCr)).Split(CChar(vbCr))
                        Dim p As New WPara
                        If line <> "" Then p.Runs.Add(New WRun With {.Text = line})
                        Cell.Blocks.Add(p)
                    Next
                    Return
                End If
                Doc.Replace(Start, [End], value)
                [End] = Start + value.Length
            End Set
        End Property

        Public ReadOnly Property Font As Font
            Get
                Return New Font(Doc, Me)
            End Get
        End Property

        Public Property HighlightColorIndex As WdColorIndex
            Get
                Return CType(If(Doc.FormatAt(Start, "highlight"), 0), WdColorIndex)
            End Get
            Set(value As WdColorIndex)
                Doc.Format(Start, [End], "highlight", value)
            End Set
        End Property

        Public Sub [Select]()
            Doc.Sel.Start = Start : Doc.Sel.End = [End]
        End Sub

        Public ReadOnly Property Paragraphs As Paragraphs
            Get
                Return New Paragraphs(Doc, Doc.Layout().Paras.Where(Function(p) p.Item2 + p.Item1.Text().Length >= Start AndAlso p.Item2 < Math.Max([End], Start + 1)).Select(Function(p) p.Item1).ToList())
            End Get
        End Property

        ' The tables that lie in this range (a cell's: its nested tables).
        Public ReadOnly Property Tables As Tables
            Get
                If Cell IsNot Nothing Then Return New Tables(Doc, Cell.Blocks)
                Dim lay = Doc.Layout()
                Return New Tables(Doc, lay.Spans.Where(Function(s) TypeOf s.Key Is WTable AndAlso s.Value.Item1 >= Start AndAlso s.Value.Item2 <= [End]).Select(Function(s) s.Key).ToList())
            End Get
        End Property

        Public ReadOnly Property Cells As Cells
            Get
                Dim lay = Doc.Layout()
                Return New Cells(Doc, lay.Spans.Where(Function(s) TypeOf s.Key Is WCell AndAlso s.Value.Item1 < Math.Max([End], Start + 1) AndAlso s.Value.Item2 > Start).Select(Function(s) DirectCast(s.Key, WCell)).ToList())
            End Get
        End Property

        Public ReadOnly Property InlineShapes As InlineShapes
            Get
                Return New InlineShapes(Me)
            End Get
        End Property

        Public ReadOnly Property Find As Find
            Get
                Return New Find(Doc, Me, Nothing)
            End Get
        End Property

        ' Page positions need a page layout, which this stand-in does not make: -1, as Word answers when it has none.
        Public Function Information(Type As WdInformation) As Object
            Return -1
        End Function
    End Class

    Public Class Selection
        Inherits Range
        Private ReadOnly finder As Find

        Friend Sub New(doc As Document)
            MyBase.New(doc, 0, 0)
            finder = New Find(doc, Nothing, Me)
        End Sub

        Public Shadows ReadOnly Property Find As Find
            Get
                Return finder
            End Get
        End Property

        Public ReadOnly Property Range As Range
            Get
                Return New Range(Doc, Start, [End])
            End Get
        End Property

        Private ReadOnly Property StoryEnd As Integer
            Get
                Return Doc.Layout().Text.Length - 1
            End Get
        End Property

        ' A selection that is not extended first collapses to its end (right) or start (left); that counts as one step.
        Public Function MoveRight(Optional Unit As Object = Nothing, Optional Count As Object = Nothing, Optional Extend As Object = Nothing) As Integer
            Dim n = If(Count Is Nothing, 1, CInt(Count))
            If Extend IsNot Nothing AndAlso CInt(Extend) = WdMovementType.wdExtend Then
                [End] = Math.Min([End] + n, StoryEnd)
            Else
                If [End] > Start Then n -= 1
                Start = Math.Min([End] + n, StoryEnd) : [End] = Start
            End If
            Return n
        End Function

        Public Function MoveLeft(Optional Unit As Object = Nothing, Optional Count As Object = Nothing, Optional Extend As Object = Nothing) As Integer
            Dim n = If(Count Is Nothing, 1, CInt(Count))
            If Extend IsNot Nothing AndAlso CInt(Extend) = WdMovementType.wdExtend Then
                Start = Math.Max(Start - n, 0)
            Else
                If [End] > Start Then n -= 1
                Start = Math.Max(Start - n, 0) : [End] = Start
            End If
            Return n
        End Function

        Public Function HomeKey(Optional Unit As Object = Nothing, Optional Extend As Object = Nothing) As Integer
            Dim target = If(Unit IsNot Nothing AndAlso CInt(Unit) = WdUnits.wdStory, 0, Doc.Layout().ParaAt(Start).Item2)
            Start = target
            If Extend Is Nothing OrElse CInt(Extend) <> WdMovementType.wdExtend Then [End] = target
            Return 1
        End Function

        Public Function EndKey(Optional Unit As Object = Nothing, Optional Extend As Object = Nothing) As Integer
            Dim target As Integer
            If Unit IsNot Nothing AndAlso CInt(Unit) = WdUnits.wdStory Then
                target = StoryEnd
            Else
                Dim e = Doc.Layout().ParaAt([End])
                target = e.Item2 + e.Item1.Text().Length
            End If
            [End] = target
            If Extend Is Nothing OrElse CInt(Extend) <> WdMovementType.wdExtend Then Start = target
            Return 1
        End Function
    End Class

    ' Find on a selection moves the selection onto the match; on a range, the range.
    Public Class Find
        Private ReadOnly doc As Document, rng As Range, sel As Selection
        Public Property Text As String = ""
        Public Property MatchWildcards As Boolean
        Public Property MatchCase As Boolean
        ' The search stops at the end of the document (wdFindStop); no caller wraps.
        Public Property Wrap As WdFindWrap

        Friend Sub New(doc As Document, rng As Range, sel As Selection)
            Me.doc = doc : Me.rng = rng : Me.sel = sel
        End Sub

        Public Sub ClearFormatting()
        End Sub

        Public Function Execute(Optional FindText As Object = Nothing, Optional MatchCase As Object = Nothing, Optional MatchWholeWord As Object = Nothing, Optional MatchWildcards As Object = Nothing) As Boolean
            If FindText IsNot Nothing Then Text = CStr(FindText)
            If MatchCase IsNot Nothing Then Me.MatchCase = CBool(MatchCase)
            If MatchWildcards IsNot Nothing Then Me.MatchWildcards = CBool(MatchWildcards)
            Dim all = doc.Layout().Text.ToString()
            Dim target As Range = If(sel, rng)
            Dim from = If(sel IsNot Nothing, sel.End, rng.Start)
            Dim limit = If(sel IsNot Nothing, all.Length, Math.Min(rng.End, all.Length))
            Dim pattern = If(Me.MatchWildcards, WildcardToRegex(Text), Regex.Escape(Text))
            Dim m = New Regex(pattern, If(Me.MatchCase, RegexOptions.None, RegexOptions.IgnoreCase)).Match(all.Substring(0, limit), Math.Min(from, limit))
            Dim found = m.Success AndAlso m.Length > 0
            If found Then target.Start = m.Index : target.End = m.Index + m.Length
            Return found
        End Function

        ' Word's wildcards: ? one char, * any run, @ one or more, <> word ends, [..] and {n,m} as in regex, \ escapes.
        Private Shared Function WildcardToRegex(w As String) As String
            Dim sb As New Text.StringBuilder
            Dim i = 0
            Do While i < w.Length
                Dim c = w(i)
                Select Case c
                    Case "?"c : sb.Append(".")
                    Case "*"c : sb.Append(".*?")
                    Case "@"c : sb.Append("+")
                    Case "<"c, ">"c : sb.Append("\b")
                    Case "["c
                        Dim j = w.IndexOf("]"c, i + 1)
                        If j < 0 Then j = w.Length - 1
                        sb.Append("[").Append(w.Substring(i + 1, j - i - 1).Replace("!", "^").Replace("\", "\\")).Append("]")
                        i = j
                    Case "{"c
                        Dim j = w.IndexOf("}"c, i + 1)
                        If j < 0 Then j = w.Length - 1
                        sb.Append(w.Substring(i, j - i + 1).Replace(";", ","))
                        i = j
                    Case "\"c
                        i += 1
                        If i < w.Length Then sb.Append(Regex.Escape(w(i).ToString()))
                    Case Else : sb.Append(Regex.Escape(c.ToString()))
                End Select
                i += 1
            Loop
            Return sb.ToString()
        End Function
    End Class

    Public Class Font
        Private ReadOnly doc As Document, rng As Range

        Friend Sub New(doc As Document, rng As Range)
            Me.doc = doc : Me.rng = rng
        End Sub

        Private Function GetFmt(key As String, dflt As Object) As Object
            Return If(doc.FormatAt(rng.Start, key), dflt)
        End Function

        Public Property Name As String
            Get
                Return CStr(GetFmt("name", ""))
            End Get
            Set(value As String)
                doc.Format(rng.Start, rng.End, "name", value)
            End Set
        End Property

        Public Property Size As Single
            Get
                Return CSng(GetFmt("size", 10.5F))
            End Get
            Set(value As Single)
                doc.Format(rng.Start, rng.End, "size", value)
            End Set
        End Property

        Public Property Bold As Integer
            Get
                Return CInt(GetFmt("bold", 0))
            End Get
            Set(value As Integer)
                doc.Format(rng.Start, rng.End, "bold", If(value <> 0, -1, 0))
            End Set
        End Property

        Public Property Color As WdColor
            Get
                Return CType(GetFmt("color", WdColor.wdColorAutomatic), WdColor)
            End Get
            Set(value As WdColor)
                doc.Format(rng.Start, rng.End, "color", value)
            End Set
        End Property

        Public Property Scaling As Integer
            Get
                Return CInt(GetFmt("scaling", 100))
            End Get
            Set(value As Integer)
                doc.Format(rng.Start, rng.End, "scaling", value)
            End Set
        End Property

        Public ReadOnly Property Borders(Index As Integer) As Border
            Get
                Return New Border(doc, rng)
            End Get
        End Property
    End Class

    Public Class Border
        Private ReadOnly doc As Document, rng As Range

        Friend Sub New(doc As Document, rng As Range)
            Me.doc = doc : Me.rng = rng
        End Sub

        Public Property LineStyle As WdLineStyle
            Get
                Return CType(If(doc.FormatAt(rng.Start, "border"), 0), WdLineStyle)
            End Get
            Set(value As WdLineStyle)
                doc.Format(rng.Start, rng.End, "border", value)
            End Set
        End Property
    End Class

    Public Class Tables
        Private ReadOnly doc As Document, list As List(Of Object)

        Friend Sub New(doc As Document, blocks As List(Of Object))
            Me.doc = doc : list = blocks
        End Sub

        Private ReadOnly Property Items As List(Of WTable)
            Get
                Return list.OfType(Of WTable)().ToList()
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Integer) As Table
            Get
                If Index < 1 OrElse Index > Items.Count Then Throw New COMException("The requested member of the collection does not exist.")
                Return New Table(doc, Items(Index - 1))
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        ' The table goes in after the paragraph that holds the range's start (in place of it when empty).
        Public Function Add(Range As Range, NumRows As Integer, NumColumns As Integer, Optional DefaultTableBehavior As Object = Nothing, Optional AutoFitBehavior As Object = Nothing) As Table
            Dim e = doc.Layout().ParaAt(Range.Start), container = e.Item3
            Dim t As New WTable
            For r = 1 To NumRows
                Dim row As New WRow
                For c = 1 To NumColumns
                    row.Cells.Add(New WCell)
                Next
                t.Rows.Add(row)
            Next
            Dim idx = container.IndexOf(e.Item1)
            If e.Item1.Text() = "" Then container.Insert(idx, t) Else container.Insert(idx + 1, t)
            If container.IndexOf(t) = container.Count - 1 Then container.Add(New WPara)
            Return New Table(doc, t)
        End Function
    End Class

    Public Class Table
        Private ReadOnly doc As Document
        Friend ReadOnly T As WTable

        Friend Sub New(doc As Document, t As WTable)
            Me.doc = doc : Me.T = t
        End Sub

        Public Function Cell(Row As Integer, Column As Integer) As Cell
            If Row < 1 OrElse Row > T.Rows.Count OrElse Column < 1 OrElse Column > T.Rows(Row - 1).Cells.Count Then Throw New COMException("The requested member of the collection does not exist.")
            Return New Cell(doc, T.Rows(Row - 1).Cells(Column - 1))
        End Function

        Public ReadOnly Property Rows As Rows
            Get
                Return New Rows(T)
            End Get
        End Property

        Public ReadOnly Property Columns As Columns
            Get
                Return New Columns(T)
            End Get
        End Property

        Public ReadOnly Property Range As Range
            Get
                Dim s = doc.Layout().Spans(T)
                Return New Range(doc, s.Item1, s.Item2)
            End Get
        End Property
    End Class

    Public Class Rows
        Private ReadOnly t As WTable

        Friend Sub New(t As WTable)
            Me.t = t
        End Sub

        Default Public ReadOnly Property Item(Index As Integer) As Row
            Get
                Return New Row(t.Rows(Index - 1))
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return t.Rows.Count
            End Get
        End Property
    End Class

    Public Class Row
        Private ReadOnly r As WRow

        Friend Sub New(r As WRow)
            Me.r = r
        End Sub

        Public Property Height As Single
            Get
                Return r.Height
            End Get
            Set(value As Single)
                r.Height = value
            End Set
        End Property
    End Class

    Public Class Columns
        Private ReadOnly t As WTable

        Friend Sub New(t As WTable)
            Me.t = t
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return If(t.Rows.Count = 0, 0, t.Rows.Max(Function(r) r.Cells.Count))
            End Get
        End Property
    End Class

    Public Class Cell
        Private ReadOnly doc As Document
        Friend ReadOnly C As WCell

        Friend Sub New(doc As Document, c As WCell)
            Me.doc = doc : Me.C = c
        End Sub

        Public ReadOnly Property Range As Range
            Get
                Dim s = doc.Layout().Spans(C)
                Return New Range(doc, s.Item1, s.Item2) With {.Cell = C}
            End Get
        End Property

        Public ReadOnly Property Tables As Tables
            Get
                Return New Tables(doc, C.Blocks)
            End Get
        End Property

        Public Property VerticalAlignment As WdCellVerticalAlignment
            Get
                Return C.VerticalAlignment
            End Get
            Set(value As WdCellVerticalAlignment)
                C.VerticalAlignment = value
            End Set
        End Property

        ' Splits the cell into NumColumns cells side by side in its row.
        Public Sub Split(Optional NumRows As Object = Nothing, Optional NumColumns As Object = Nothing)
            Dim n = If(NumColumns Is Nothing, 2, CInt(NumColumns))
            For Each row In ParentTables().SelectMany(Function(t) t.Rows).Where(Function(r) r.Cells.Contains(C))
                For k = 2 To n
                    row.Cells.Insert(row.Cells.IndexOf(C) + 1, New WCell)
                Next
            Next
        End Sub

        Private Function ParentTables() As IEnumerable(Of WTable)
            Return doc.Layout().Spans.Keys.OfType(Of WTable)()
        End Function
    End Class

    Public Class Cells
        Private ReadOnly doc As Document, list As List(Of WCell)

        Friend Sub New(doc As Document, list As List(Of WCell))
            Me.doc = doc : Me.list = list
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return list.Count
            End Get
        End Property

        ' Merges the cells of each row into its first: their non-empty paragraphs follow its own.
        Public Sub Merge()
            For Each row In doc.Layout().Spans.Keys.OfType(Of WTable)().SelectMany(Function(t) t.Rows)
                Dim inRow = row.Cells.Where(Function(c) list.Contains(c)).ToList()
                If inRow.Count < 2 Then Continue For
                For Each other In inRow.Skip(1)
                    inRow(0).Blocks.AddRange(other.Blocks.Where(Function(b) Not (TypeOf b Is WPara AndAlso DirectCast(b, WPara).Text() = "")))
                    row.Cells.Remove(other)
                Next
            Next
        End Sub
    End Class

    Public Class InlineShapes
        Private ReadOnly rng As Range

        Friend Sub New(rng As Range)
            Me.rng = rng
        End Sub

        Private ReadOnly Property Items As List(Of InlineShape)
            Get
                Return rng.Paragraphs.Cast(Of Paragraph)().SelectMany(Function(p) p.P.Runs).Where(Function(r) r.Picture IsNot Nothing).Select(Function(r) r.Picture).ToList()
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Integer) As InlineShape
            Get
                Return Items(Index - 1)
            End Get
        End Property

        ' The picture takes one character at the range's start (the range's text is replaced).
        Public Function AddPicture(FileName As String, Optional LinkToFile As Object = Nothing, Optional SaveWithDocument As Object = Nothing, Optional Range As Object = Nothing) As InlineShape
            Dim at As Range = If(TryCast(Range, Range), rng)
            Dim shape As New InlineShape(FileName)
            at.Doc.Replace(at.Start, at.End, ChrW(1))
            Dim e = at.Doc.Layout().ParaAt(at.Start)
            Dim i = e.Item1.SplitAt(at.Start - e.Item2)
            e.Item1.Runs(i).Picture = shape
            Return shape
        End Function
    End Class

    Public Class InlineShape
        Friend ReadOnly FileName As String
        Private _width, _height As Single
        Public Property LockAspectRatio As Microsoft.Office.Core.MsoTriState

        Friend Sub New(fileName As String)
            Me.FileName = fileName
            Using img = System.Drawing.Image.FromFile(fileName)
                _width = img.Width * 72.0F / img.HorizontalResolution
                _height = img.Height * 72.0F / img.VerticalResolution
            End Using
        End Sub

        Private ReadOnly Property Locked As Boolean
            Get
                Return LockAspectRatio <> Microsoft.Office.Core.MsoTriState.msoFalse
            End Get
        End Property

        Public Property Width As Single
            Get
                Return _width
            End Get
            Set(value As Single)
                If Locked AndAlso _width > 0 Then _height *= value / _width
                _width = value
            End Set
        End Property

        Public Property Height As Single
            Get
                Return _height
            End Get
            Set(value As Single)
                If Locked AndAlso _height > 0 Then _width *= value / _height
                _height = value
            End Set
        End Property

        Public Function ConvertToShape() As Shape
            Return New Shape With {.Width = Width, .Height = Height}
        End Function
    End Class

    Public Class Shape
        Public Property Left As Single
        Public Property Top As Single
        Public Property Width As Single
        Public Property Height As Single
        Public ReadOnly Property WrapFormat As New WrapFormat
    End Class

    Public Class WrapFormat
        Public Property Type As WdWrapType = WdWrapType.wdWrapNone
    End Class
End Namespace
