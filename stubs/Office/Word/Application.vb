' Stand-in for Word's application object (Microsoft.Office.Interop.Word.Application) and its file handling:
' documents open from and save to .docx through NPOI's XWPF, and save as plain HTML.
Imports System.IO
Imports System.Runtime.InteropServices
Imports NPOI.XWPF.UserModel

Namespace Microsoft.Office.Interop.Word
    <ProgId("Word.Application")>
    <ComVisible(True)>
    Public Class Application
        Friend ReadOnly DocumentList As New List(Of Document)
        Friend Active As Document
        Public Property Visible As Boolean
        Public Property ScreenUpdating As Boolean = True
        Public Property DisplayAlerts As WdAlertLevel = WdAlertLevel.wdAlertsAll
        Public ReadOnly Property Options As New Options
        Public ReadOnly Property ProtectedViewWindows As New ProtectedViewWindows(Me)
        Public Property ActiveProtectedViewWindow As ProtectedViewWindow

        Public ReadOnly Property Application As Application
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property Documents As New Documents(Me)

        Public ReadOnly Property ActiveDocument As Document
            Get
                If Active Is Nothing Then Throw New COMException("This command is not available because no document is open.")
                Return Active
            End Get
        End Property

        Public ReadOnly Property Selection As Selection
            Get
                Return ActiveDocument.Sel
            End Get
        End Property

        Public ReadOnly Property ActiveWindow As Window
            Get
                Return New Window
            End Get
        End Property

        Public ReadOnly Property Dialogs(Index As WdWordDialog) As Dialog
            Get
                Return New Dialog(Index)
            End Get
        End Property

        Public Function CentimetersToPoints(Centimeters As Single) As Single
            Return Centimeters * 72.0F / 2.54F
        End Function

        Public Sub Quit(Optional SaveChanges As Object = Nothing, Optional OriginalFormat As Object = Nothing, Optional RouteDocument As Object = Nothing)
            For Each d In DocumentList.ToArray()
                d.Close(SaveChanges)
            Next
        End Sub
    End Class

    Public Class Options
        Public Property DefaultBorderLineStyle As WdLineStyle = WdLineStyle.wdLineStyleSingle
    End Class

    Public Class Window
        Public ReadOnly Property View As New View
    End Class

    Public Class View
        Public Property ShowRevisionsAndComments As Boolean = True
        Public Property RevisionsView As Integer
    End Class

    ' Word's built-in dialogs: the print setup one is WinForms' page setup here.
    Public Class Dialog
        Public ReadOnly Property Type As WdWordDialog

        Friend Sub New(type As WdWordDialog)
            Me.Type = type
        End Sub

        Public Function Show(Optional TimeOut As Object = Nothing) As Integer
            Using d As New PrintDialog
                Return If(d.ShowDialog() = DialogResult.OK, -1, 0)
            End Using
        End Function
    End Class

    Public Class Documents
        Private ReadOnly app As Application

        Friend Sub New(app As Application)
            Me.app = app
        End Sub

        Default Public ReadOnly Property Item(Index As Object) As Document
            Get
                If TypeOf Index Is String Then Return app.DocumentList.First(Function(d) d.Name = CStr(Index) OrElse d.FullName = CStr(Index))
                Return app.DocumentList(CInt(Index) - 1)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return app.DocumentList.Count
            End Get
        End Property

        Public Function Add(Optional Template As Object = Nothing, Optional NewTemplate As Object = Nothing, Optional DocumentType As Object = Nothing, Optional Visible As Object = Nothing) As Document
            Dim n = 1
            Do While app.DocumentList.Exists(Function(d) d.FullName = "Document" & n)
                n += 1
            Loop
            Dim doc As New Document(app, "Document" & n)
            If Template IsNot Nothing AndAlso File.Exists(CStr(Template)) Then WordFiles.ReadDocx(doc, CStr(Template))
            app.DocumentList.Add(doc)
            app.Active = doc
            Return doc
        End Function

        Public Function Open(FileName As Object, Optional ConfirmConversions As Object = Nothing, Optional [ReadOnly] As Object = Nothing, Optional AddToRecentFiles As Object = Nothing,
                             Optional PasswordDocument As Object = Nothing, Optional PasswordTemplate As Object = Nothing, Optional Revert As Object = Nothing,
                             Optional WritePasswordDocument As Object = Nothing, Optional WritePasswordTemplate As Object = Nothing, Optional Format As Object = Nothing) As Document
            Dim path = System.IO.Path.GetFullPath(CStr(FileName))
            If Not File.Exists(path) Then Throw New COMException("Sorry, we couldn't find your file. (" & path & ")")
            Dim doc As New Document(app, path) With {.ReadOnly = [ReadOnly] IsNot Nothing AndAlso CBool([ReadOnly])}
            WordFiles.ReadDocx(doc, path)
            app.DocumentList.Add(doc)
            app.Active = doc
            Return doc
        End Function
    End Class

    Public Class ProtectedViewWindows
        Private ReadOnly app As Application

        Friend Sub New(app As Application)
            Me.app = app
        End Sub

        Public Function Open(FileName As Object, Optional AddToRecentFiles As Object = Nothing, Optional PasswordDocument As Object = Nothing, Optional Visible As Object = Nothing) As ProtectedViewWindow
            Dim w As New ProtectedViewWindow(app, CStr(FileName))
            app.ActiveProtectedViewWindow = w
            Return w
        End Function
    End Class

    Public Class ProtectedViewWindow
        Private ReadOnly app As Application, path As String

        Friend Sub New(app As Application, path As String)
            Me.app = app : Me.path = path
        End Sub

        ' Leaving protected view opens the file for editing.
        Public Function Edit(Optional PasswordTemplate As Object = Nothing, Optional WritePasswordDocument As Object = Nothing, Optional WritePasswordTemplate As Object = Nothing) As Document
            app.ActiveProtectedViewWindow = Nothing
            Return app.Documents.Open(path)
        End Function
    End Class

    Friend Module WordFiles
        Sub ReadDocx(doc As Document, path As String)
            Using fs = File.OpenRead(path)
                Dim x As New XWPFDocument(fs)
                doc.Body.Clear()
                ReadBody(x.BodyElements, doc.Body)
                If doc.Body.Count = 0 OrElse TypeOf doc.Body.Last() Is WTable Then doc.Body.Add(New WPara)
            End Using
        End Sub

        Private Sub ReadBody(elements As IEnumerable(Of IBodyElement), target As List(Of Object))
            For Each el In elements
                Dim xp = TryCast(el, XWPFParagraph)
                If xp IsNot Nothing Then
                    Dim p As New WPara
                    For Each xr In xp.Runs
                        Dim r As New WRun With {.Text = xr.ToString()}
                        If xr.IsBold Then r.Fmt("bold") = -1
                        If xr.FontFamily IsNot Nothing Then r.Fmt("name") = xr.FontFamily
                        If xr.FontSize > 0 Then r.Fmt("size") = CSng(xr.FontSize)
                        If r.Text <> "" Then p.Runs.Add(r)
                    Next
                    If xp.Alignment = ParagraphAlignment.CENTER Then p.Alignment = WdParagraphAlignment.wdAlignParagraphCenter
                    If xp.Alignment = ParagraphAlignment.RIGHT Then p.Alignment = WdParagraphAlignment.wdAlignParagraphRight
                    target.Add(p)
                    Continue For
                End If
                Dim xt = TryCast(el, XWPFTable)
                If xt Is Nothing Then Continue For
                Dim t As New WTable
                For Each xrow In xt.Rows
                    Dim row As New WRow With {.Height = xrow.Height / 20.0F}
                    For Each xc In xrow.GetTableCells()
                        Dim c As New WCell
                        c.Blocks.Clear()
                        ReadBody(xc.BodyElements, c.Blocks)
                        If c.Blocks.Count = 0 OrElse TypeOf c.Blocks.Last() Is WTable Then c.Blocks.Add(New WPara)
                        row.Cells.Add(c)
                    Next
                    t.Rows.Add(row)
                Next
                target.Add(t)
            Next
        End Sub

        Sub WriteDocx(doc As Document, path As String)
            Dim x As New XWPFDocument
            For Each b In doc.Body
                Dim p = TryCast(b, WPara)
                If p IsNot Nothing Then WritePara(p, x.CreateParagraph()) Else WriteTable(DirectCast(b, WTable), x.CreateTable(), Nothing)
            Next
            Using fs = File.Create(path)
                x.Write(fs)
            End Using
        End Sub

        Private Sub WritePara(p As WPara, xp As XWPFParagraph)
            If p.Alignment = WdParagraphAlignment.wdAlignParagraphCenter Then xp.Alignment = ParagraphAlignment.CENTER
            If p.Alignment = WdParagraphAlignment.wdAlignParagraphRight Then xp.Alignment = ParagraphAlignment.RIGHT
            For Each r In p.Runs
                Dim xr = xp.CreateRun()
                If r.Picture IsNot Nothing Then
                    Using s = File.OpenRead(r.Picture.FileName)
                        xr.AddPicture(s, CInt(PictureType.PNG), System.IO.Path.GetFileName(r.Picture.FileName), CInt(r.Picture.Width * 12700), CInt(r.Picture.Height * 12700))
                    End Using
                    Continue For
                End If
                xr.SetText(r.Text)
                If r.Fmt.ContainsKey("bold") Then xr.IsBold = CInt(r.Fmt("bold")) <> 0
                If r.Fmt.ContainsKey("name") Then xr.FontFamily = CStr(r.Fmt("name"))
                If r.Fmt.ContainsKey("size") Then xr.FontSize = CDbl(r.Fmt("size"))
                If r.Fmt.ContainsKey("color") AndAlso CInt(r.Fmt("color")) >= 0 Then
                    Dim bgr = CInt(r.Fmt("color"))
                    xr.SetColor(String.Format("{0:X2}{1:X2}{2:X2}", bgr And 255, (bgr >> 8) And 255, (bgr >> 16) And 255))
                End If
            Next
        End Sub

        ' NPOI makes a new table with one cell; rows and cells are added to fit.
        Private Sub WriteTable(t As WTable, xt As XWPFTable, cell As XWPFTableCell)
            For r = 0 To t.Rows.Count - 1
                Dim xrow = If(r = 0, xt.GetRow(0), xt.CreateRow())
                Do While xrow.GetTableCells().Count > 0 AndAlso r > 0
                    xrow.RemoveCell(0)
                Loop
                If t.Rows(r).Height > 0 Then xrow.Height = CInt(t.Rows(r).Height * 20)
                For c = 0 To t.Rows(r).Cells.Count - 1
                    Dim xc = If(r = 0 AndAlso c = 0, xrow.GetCell(0), xrow.AddNewTableCell())
                    Do While xc.Paragraphs.Count > 0
                        xc.RemoveParagraph(0)
                    Loop
                    For Each b In t.Rows(r).Cells(c).Blocks
                        Dim p = TryCast(b, WPara)
                        If p IsNot Nothing Then
                            WritePara(p, xc.AddParagraph())
                        Else
                            Dim nested As New XWPFTable(xc.GetCTTc().AddNewTbl(), xc, 1, 1)
                            xc.InsertTable(xc.Tables.Count, nested)
                            WriteTable(DirectCast(b, WTable), nested, xc)
                        End If
                    Next
                    If xc.Paragraphs.Count = 0 Then xc.AddParagraph()
                Next
            Next
        End Sub

        Sub WriteHtml(doc As Document, path As String)
            Dim sb As New Text.StringBuilder("<html><head><meta charset=""utf-8""></head><body>" & vbLf)
            HtmlBlocks(doc.Body, sb)
            sb.Append("</body></html>")
            File.WriteAllText(path, sb.ToString(), Text.Encoding.UTF8)
        End Sub

        Private Sub HtmlBlocks(blocks As List(Of Object), sb As Text.StringBuilder)
            For Each b In blocks
                Dim p = TryCast(b, WPara)
                If p IsNot Nothing Then
                    sb.Append("<p>").Append(Net.WebUtility.HtmlEncode(p.Text().Replace(ChrW(1), ""))).Append("</p>").Append(vbLf)
                    Continue For
                End If
                sb.Append("<table border=""1"">").Append(vbLf)
                For Each row In DirectCast(b, WTable).Rows
                    sb.Append("<tr>")
                    For Each c In row.Cells
                        sb.Append("<td>")
                        HtmlBlocks(c.Blocks, sb)
                        sb.Append("</td>")
                    Next
                    sb.Append("</tr>").Append(vbLf)
                Next
                sb.Append("</table>").Append(vbLf)
            Next
        End Sub
    End Module
End Namespace
