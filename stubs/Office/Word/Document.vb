' Stand-in for Word (Microsoft.Office.Interop.Word): a plain in-memory document of paragraphs (runs of text
' with their font) and tables (rows of cells, which hold paragraphs and nested tables), with Word's flat
' character positions (a paragraph mark is vbCr; a cell ends in vbCr+Chr(7), a row in vbCr+Chr(7)).
' .docx files are read and written through NPOI's XWPF; .htm is written plainly.
Imports System.Runtime.InteropServices

Namespace Microsoft.Office.Interop.Word
    Friend Class WRun
        Public Text As String = ""
        Public Fmt As New Dictionary(Of String, Object)
        Public Picture As InlineShape

        Public Function Clone(text As String) As WRun
            Return New WRun With {.Text = text, .Fmt = New Dictionary(Of String, Object)(Fmt)}
        End Function
    End Class

    Friend Class WPara
        Public Runs As New List(Of WRun)
        Public Alignment As WdParagraphAlignment

        Public Function Text() As String
            Return String.Concat(Runs.Select(Function(r) r.Text))
        End Function

        ' Splits runs so that one starts at offset; returns its index.
        Public Function SplitAt(offset As Integer) As Integer
            Dim pos = 0
            For i = 0 To Runs.Count - 1
                If pos = offset Then Return i
                Dim len = Runs(i).Text.Length
                If offset < pos + len Then
                    Dim r = Runs(i)
                    Runs.Insert(i + 1, r.Clone(r.Text.Substring(offset - pos)))
                    r.Text = r.Text.Substring(0, offset - pos)
                    Return i + 1
                End If
                pos += len
            Next
            Return Runs.Count
        End Function
    End Class

    Friend Class WTable
        Public Rows As New List(Of WRow)
    End Class

    Friend Class WRow
        Public Cells As New List(Of WCell)
        Public Height As Single
    End Class

    Friend Class WCell
        Public Blocks As New List(Of Object) From {New WPara}
        Public VerticalAlignment As WdCellVerticalAlignment
    End Class

    ' Where each paragraph, table and cell sits in the flat text.
    Friend Class WLayout
        Public ReadOnly Text As New Text.StringBuilder
        Public ReadOnly Paras As New List(Of Tuple(Of WPara, Integer, List(Of Object)))
        Public ReadOnly Spans As New Dictionary(Of Object, Tuple(Of Integer, Integer))

        Public Sub New(blocks As List(Of Object))
            Walk(blocks, False)
        End Sub

        Private Sub Walk(blocks As List(Of Object), inCell As Boolean)
            For i = 0 To blocks.Count - 1
                Dim p = TryCast(blocks(i), WPara)
                If p IsNot Nothing Then
                    Paras.Add(Tuple.Create(p, Text.Length, blocks))
                    Text.Append(p.Text()).Append(vbCr)
                    If inCell AndAlso i = blocks.Count - 1 Then Text.Append(ChrW(7))
                    Continue For
                End If
                Dim t = DirectCast(blocks(i), WTable), start = Text.Length
                For Each row In t.Rows
                    For Each c In row.Cells
                        Dim cs = Text.Length
                        Walk(c.Blocks, True)
                        Spans(c) = Tuple.Create(cs, Text.Length)
                    Next
                    Text.Append(vbCr).Append(ChrW(7))
                Next
                Spans(t) = Tuple.Create(start, Text.Length)
            Next
        End Sub

        ' The paragraph holding position pos (its mark included).
        Public Function ParaAt(pos As Integer) As Tuple(Of WPara, Integer, List(Of Object))
            Dim found = Paras.FirstOrDefault()
            For Each p In Paras
                If p.Item2 <= pos Then found = p Else Exit For
            Next
            Return found
        End Function
    End Class

    Public Interface _Document
        Sub Close(Optional SaveChanges As Object = Nothing, Optional OriginalFormat As Object = Nothing, Optional RouteDocument As Object = Nothing)
    End Interface

    Public Class Document
        Implements _Document
        Friend ReadOnly Body As New List(Of Object) From {New WPara}
        Friend ReadOnly App As Application
        Public Property FullName As String = ""
        Public Property [ReadOnly] As Boolean
        Friend Sel As Selection

        Friend Sub New(app As Application, name As String)
            Me.App = app : FullName = name
            Sel = New Selection(Me)
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return Global.System.IO.Path.GetFileName(FullName)
            End Get
        End Property

        Public ReadOnly Property Path As String
            Get
                Return If(Global.System.IO.Path.IsPathRooted(FullName), Global.System.IO.Path.GetDirectoryName(FullName), "")
            End Get
        End Property

        Friend Function Layout() As WLayout
            Return New WLayout(Body)
        End Function

        Public ReadOnly Property Paragraphs As Paragraphs
            Get
                Return New Paragraphs(Me, Layout().Paras.Select(Function(p) p.Item1).ToList())
            End Get
        End Property

        Public ReadOnly Property Tables As Tables
            Get
                Return New Tables(Me, Body)
            End Get
        End Property

        Public ReadOnly Property Content As Range
            Get
                Return New Range(Me, 0, Layout().Text.Length - 1)
            End Get
        End Property

        Public Function Range(Optional Start As Object = Nothing, Optional [End] As Object = Nothing) As Range
            Dim total = Layout().Text.Length - 1
            Return New Range(Me, If(Start Is Nothing, 0, CInt(Start)), If([End] Is Nothing, total, CInt([End])))
        End Function

        Public ReadOnly Property InlineShapes As InlineShapes
            Get
                Return Content.InlineShapes
            End Get
        End Property

        Public Sub Activate()
            App.Active = Me
        End Sub

        ' Replaces the text from start to end with text; what lies past the first paragraph's mark is
        ' drawn in only from paragraphs beside it. A vbCr in text starts a new paragraph.
        Friend Sub Replace(start As Integer, [end] As Integer, text As String)
            Dim lay = Layout()
            Dim entry = lay.ParaAt(start), p = entry.Item1, container = entry.Item3
            Dim a = Math.Min(start - entry.Item2, p.Text().Length)
            Dim b = [end] - entry.Item2
            Do While b > p.Text().Length + 1
                Dim idx = container.IndexOf(p)
                Dim nextPara = If(idx + 1 < container.Count, TryCast(container(idx + 1), WPara), Nothing)
                If nextPara Is Nothing Then Exit Do
                b -= p.Text().Length + 1
                b += p.Text().Length
                p.Runs.AddRange(nextPara.Runs)
                container.RemoveAt(idx + 1)
            Loop
            b = Math.Max(a, Math.Min(b, p.Text().Length))
            Dim i = p.SplitAt(a), j = p.SplitAt(b)
            Dim template = If(i < p.Runs.Count, p.Runs(i), If(i > 0, p.Runs(i - 1), New WRun))
            p.Runs.RemoveRange(i, j - i)
            Dim lines = text.Replace(vbCrLf, vbCr).Replace(vbLf, vbCr).Split(CChar(vbCr))
            If lines(0) <> "" Then p.Runs.Insert(i, template.Clone(lines(0)))
            Dim at = i + If(lines(0) <> "", 1, 0)
            For k = 1 To lines.Length - 1
                Dim np As New WPara With {.Alignment = p.Alignment}
                np.Runs.AddRange(p.Runs.Skip(at))
                p.Runs.RemoveRange(at, p.Runs.Count - at)
                If lines(k) <> "" Then np.Runs.Insert(0, template.Clone(lines(k)))
                container.Insert(container.IndexOf(p) + 1, np)
                p = np : at = If(lines(k) <> "", 1, 0)
            Next
        End Sub

        ' Sets a font property on the characters from start to end.
        Friend Sub Format(start As Integer, [end] As Integer, key As String, value As Object)
            For Each e In Layout().Paras
                Dim len = e.Item1.Text().Length
                Dim a = Math.Max(start - e.Item2, 0), b = Math.Min([end] - e.Item2, len)
                If b < 0 OrElse a > len OrElse (a >= b AndAlso Not (a = b AndAlso start = [end])) Then Continue For
                Dim i = e.Item1.SplitAt(a), j = e.Item1.SplitAt(b)
                If i = j AndAlso i < e.Item1.Runs.Count Then j = i + 1
                For k = i To Math.Min(j, e.Item1.Runs.Count) - 1
                    e.Item1.Runs(k).Fmt(key) = value
                Next
            Next
        End Sub

        Friend Function FormatAt(pos As Integer, key As String) As Object
            Dim e = Layout().ParaAt(pos), off = pos - e.Item2, at = 0
            For Each r In e.Item1.Runs
                If off < at + r.Text.Length Then Return If(r.Fmt.ContainsKey(key), r.Fmt(key), Nothing)
                at += r.Text.Length
            Next
            Return Nothing
        End Function

        Public Sub SaveAs2(Optional FileName As Object = Nothing, Optional FileFormat As Object = Nothing, Optional LockComments As Object = Nothing, Optional Password As Object = Nothing,
                           Optional AddToRecentFiles As Object = Nothing, Optional WritePassword As Object = Nothing, Optional ReadOnlyRecommended As Object = Nothing)
            Dim path = If(FileName Is Nothing, FullName, CStr(FileName))
            Dim fmt = If(FileFormat Is Nothing, -1, CInt(FileFormat))
            If fmt = WdSaveFormat.wdFormatHTML Then
                WordFiles.WriteHtml(Me, path)
            Else
                If Global.System.IO.Path.GetExtension(path) = "" Then path &= ".docx"
                WordFiles.WriteDocx(Me, path)
            End If
            FullName = Global.System.IO.Path.GetFullPath(path)
        End Sub

        Public Sub SaveAs(Optional FileName As Object = Nothing, Optional FileFormat As Object = Nothing)
            SaveAs2(FileName, FileFormat)
        End Sub

        Public Sub Save()
            SaveAs2(FullName)
        End Sub

        Public Sub Close(Optional SaveChanges As Object = Nothing, Optional OriginalFormat As Object = Nothing, Optional RouteDocument As Object = Nothing) Implements _Document.Close
            If SaveChanges IsNot Nothing AndAlso CInt(SaveChanges) = -1 AndAlso Not [ReadOnly] AndAlso Global.System.IO.Path.IsPathRooted(FullName) Then Save()
            App.DocumentList.Remove(Me)
            If App.Active Is Me Then App.Active = App.DocumentList.LastOrDefault()
        End Sub

        ' Word renders the pages to PDF and prints them; this host has neither a renderer nor a printer.
        Public Sub ExportAsFixedFormat(OutputFileName As String, ExportFormat As WdExportFormat, Optional OpenAfterExport As Object = Nothing, Optional OptimizeFor As Object = Nothing,
                                       Optional Range As Object = Nothing, Optional From As Object = Nothing, Optional [To] As Object = Nothing)
            Throw New NotSupportedException("This stand-in for Word has no page renderer to export " & Name & ".")
        End Sub

        Public Sub PrintOut(Optional Background As Object = Nothing, Optional Append As Object = Nothing, Optional Range As Object = Nothing, Optional OutputFileName As Object = Nothing,
                            Optional From As Object = Nothing, Optional [To] As Object = Nothing, Optional Item As Object = Nothing, Optional Copies As Object = Nothing, Optional Pages As Object = Nothing)
            Throw New NotSupportedException("This stand-in for Word has no printer to print " & Name & ".")
        End Sub
    End Class

    Public Class Paragraph
        Private ReadOnly doc As Document
        Friend ReadOnly P As WPara

        Friend Sub New(doc As Document, p As WPara)
            Me.doc = doc : Me.P = p
        End Sub

        Public ReadOnly Property Range As Range
            Get
                Dim e = doc.Layout().Paras.First(Function(x) x.Item1 Is P)
                Return New Range(doc, e.Item2, e.Item2 + P.Text().Length + 1)
            End Get
        End Property

        Public Property Alignment As WdParagraphAlignment
            Get
                Return P.Alignment
            End Get
            Set(value As WdParagraphAlignment)
                P.Alignment = value
            End Set
        End Property
    End Class

    Public Class Paragraphs
        Implements IEnumerable
        Private ReadOnly doc As Document, list As List(Of WPara)

        Friend Sub New(doc As Document, list As List(Of WPara))
            Me.doc = doc : Me.list = list
        End Sub

        Default Public ReadOnly Property Item(Index As Integer) As Paragraph
            Get
                If Index < 1 OrElse Index > list.Count Then Throw New COMException("The requested member of the collection does not exist.")
                Return New Paragraph(doc, list(Index - 1))
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return list.Count
            End Get
        End Property

        ' A new empty paragraph at the end of the document.
        Public Function Add() As Paragraph
            Dim p As New WPara
            doc.Body.Add(p)
            Return New Paragraph(doc, p)
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return list.Select(Function(p) New Paragraph(doc, p)).GetEnumerator()
        End Function
    End Class
End Namespace
