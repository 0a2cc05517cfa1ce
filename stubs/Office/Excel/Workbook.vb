' Stand-in for Excel (Microsoft.Office.Interop.Excel): Workbooks, Workbook, Sheets, Window(s), Names, Styles.
Imports System.IO
Imports System.Runtime.InteropServices

Namespace Microsoft.Office.Interop.Excel

    Public Interface _Workbook
        Sub Activate()
        Sub Close(Optional SaveChanges As Object = Nothing, Optional Filename As Object = Nothing, Optional RouteWorkbook As Object = Nothing)
    End Interface

    <ComVisible(True)>
    Public Class Workbooks
        Implements IEnumerable

        Friend ReadOnly App As Application
        Friend ReadOnly List As New List(Of Workbook)
        Private _counter As Integer

        Friend Sub New(app As Application)
            Me.App = app
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Public ReadOnly Property Application As Application
            Get
                Return App
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Object) As Workbook
            Get
                If TypeOf Index Is String Then
                    Dim w = List.FirstOrDefault(Function(b) String.Equals(b.Name, CStr(Index), StringComparison.OrdinalIgnoreCase) OrElse
                                                            String.Equals(System.IO.Path.GetFileNameWithoutExtension(b.Name), CStr(Index), StringComparison.OrdinalIgnoreCase))
                    If w Is Nothing Then Throw New COMException("Subscript out of range", &H8002000B)
                    Return w
                End If
                Dim i = CInt(Index)
                If i < 1 OrElse i > List.Count Then Throw New COMException("Subscript out of range", &H8002000B)
                Return List(i - 1)
            End Get
        End Property

        Friend Function AddNew(sheets As Integer) As Workbook
            _counter += 1
            Dim wb As New Workbook(App, "Book" & _counter)
            For i = 1 To If(sheets > 0, sheets, Math.Max(1, App.SheetsInNewWorkbook))
                wb.SheetList.Add(New Worksheet(wb, "Sheet" & i))
            Next
            wb.ActiveSheetObj = wb.SheetList(0)
            List.Add(wb)
            wb.Activate()
            Return wb
        End Function

        Public Function Add(Optional Template As Object = Nothing) As Workbook
            If TypeOf Template Is String Then
                Dim wb = Open(CStr(Template))
                _counter += 1
                wb.SetPath("", System.IO.Path.GetFileNameWithoutExtension(CStr(Template)) & _counter)
                Return wb
            End If
            Return AddNew(If(IsNo(Template), 0, 1))
        End Function

        Public Function Open(Filename As String, Optional UpdateLinks As Object = Nothing, Optional [ReadOnly] As Object = Nothing, Optional Format As Object = Nothing,
                             Optional Password As Object = Nothing, Optional WriteResPassword As Object = Nothing, Optional IgnoreReadOnlyRecommended As Object = Nothing,
                             Optional Origin As Object = Nothing, Optional Delimiter As Object = Nothing, Optional Editable As Object = Nothing, Optional Notify As Object = Nothing,
                             Optional Converter As Object = Nothing, Optional AddToMru As Object = Nothing, Optional Local As Object = Nothing, Optional CorruptLoad As Object = Nothing) As Workbook
            Dim full = System.IO.Path.GetFullPath(Filename)
            Dim existing = List.FirstOrDefault(Function(b) String.Equals(b.FullName, full, StringComparison.OrdinalIgnoreCase))
            If existing IsNot Nothing Then existing.Activate() : Return existing
            Dim wb = Read(Filename, If(IsNo(Delimiter), Nothing, CStr(Delimiter)))
            wb.IsReadOnly = CBool(Arg([ReadOnly], False))
            Return Join(wb)
        End Function

        ' The file as a workbook that is not yet open (Open and ProtectedViewWindows.Open read it so).
        Friend Function Read(Filename As String, delimiter As String) As Workbook
            Dim full = System.IO.Path.GetFullPath(Filename)
            If Not File.Exists(full) Then Throw New COMException("Sorry, we couldn't find " & Filename & ". Is it possible it was moved, renamed or deleted?", &H800A03EC)
            Dim wb As New Workbook(App, System.IO.Path.GetFileName(full))
            wb.SetPath(System.IO.Path.GetDirectoryName(full), System.IO.Path.GetFileName(full))
            WorkbookIO.Load(wb, full, delimiter)
            If wb.SheetList.Count = 0 Then wb.SheetList.Add(New Worksheet(wb, System.IO.Path.GetFileNameWithoutExtension(full)))
            If wb.ActiveSheetObj Is Nothing Then wb.ActiveSheetObj = wb.SheetList.First(Function(s) s.Visible = XlSheetVisibility.xlSheetVisible)
            wb.Saved = True
            Return wb
        End Function

        Friend Function Join(wb As Workbook) As Workbook
            List.Add(wb)
            wb.Activate()
            Return wb
        End Function

        Public Function OpenXML(Filename As String, Optional Stylesheets As Object = Nothing, Optional LoadOption As Object = Nothing) As Workbook
            Return Open(Filename)
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List.ToList().GetEnumerator()
        End Function
    End Class

    <ComVisible(True)>
    Public Class Workbook
        Implements _Workbook

        Friend ReadOnly App As Application
        Friend ReadOnly SheetList As New List(Of Worksheet)
        Friend ActiveSheetObj As Worksheet
        Friend ReadOnly WindowObj As Window
        Friend IsReadOnly As Boolean
        Private _name, _path As String
        Private _format As XlFileFormat = XlFileFormat.xlOpenXMLWorkbook
        Private _names As Names
        Private _styles As Styles

        Friend Sub New(app As Application, name As String)
            Me.App = app
            _name = name
            _path = ""
            WindowObj = New Window(Me)
            _format = WorkbookIO.FormatOf(name)
        End Sub

        Friend Sub SetPath(dir As String, name As String)
            _path = dir
            _name = name
            _format = WorkbookIO.FormatOf(name)
        End Sub

        Public ReadOnly Property Application As Application
            Get
                Return App
            End Get
        End Property

        Public ReadOnly Property Parent As Object
            Get
                Return App
            End Get
        End Property

        Public ReadOnly Property Name As String
            Get
                Return _name
            End Get
        End Property

        Public ReadOnly Property Path As String
            Get
                Return _path
            End Get
        End Property

        Public ReadOnly Property FullName As String
            Get
                Return If(_path = "", _name, System.IO.Path.Combine(_path, _name))
            End Get
        End Property

        Public ReadOnly Property FileFormat As XlFileFormat
            Get
                Return _format
            End Get
        End Property

        Public ReadOnly Property [ReadOnly] As Boolean
            Get
                Return IsReadOnly
            End Get
        End Property

        Public Property Saved As Boolean

        Public Property ProtectStructure As Boolean
        Public Property PrecisionAsDisplayed As Boolean
        Public Property CheckCompatibility As Boolean = True

        Public ReadOnly Property Sheets As Sheets
            Get
                Return New Sheets(Me, SheetList)
            End Get
        End Property

        Public ReadOnly Property Worksheets As Sheets
            Get
                Return New Sheets(Me, SheetList)
            End Get
        End Property

        Public ReadOnly Property ActiveSheet As Object
            Get
                Return ActiveSheetObj
            End Get
        End Property

        Public ReadOnly Property Windows As Windows
            Get
                Return New Windows({WindowObj})
            End Get
        End Property

        Public ReadOnly Property Names As Names
            Get
                If _names Is Nothing Then _names = New Names(Me)
                Return _names
            End Get
        End Property

        Public ReadOnly Property Styles As Styles
            Get
                If _styles Is Nothing Then _styles = New Styles
                Return _styles
            End Get
        End Property

        ' Office core DocumentProperties, typed Object as in Excel.
        Public Property CustomDocumentProperties As Object = New Microsoft.Office.Core.DocumentProperties

        Friend ActivatedAt As Long
        Private Shared Activations As Long

        Public Sub Activate() Implements _Workbook.Activate
            Dim old = App.ActiveWorkbookObj
            If old Is Me Then Return
            App.ActiveWorkbookObj = Me
            Activations += 1 : ActivatedAt = Activations
            If old IsNot Nothing Then App.RaiseWorkbookDeactivate(old)
            App.RaiseWorkbookActivate(Me)
        End Sub

        Public Sub Save()
            If _path = "" Then
                SaveAs(System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), _name & ".xlsx"))
                Return
            End If
            WorkbookIO.Save(Me, FullName, _format)
            Saved = True
        End Sub

        Public Sub SaveAs(Optional Filename As Object = Nothing, Optional FileFormat As Object = Nothing, Optional Password As Object = Nothing,
                          Optional WriteResPassword As Object = Nothing, Optional ReadOnlyRecommended As Object = Nothing, Optional CreateBackup As Object = Nothing,
                          Optional AccessMode As XlSaveAsAccessMode = XlSaveAsAccessMode.xlNoChange, Optional ConflictResolution As Object = Nothing,
                          Optional AddToMru As Object = Nothing, Optional TextCodepage As Object = Nothing, Optional TextVisualLayout As Object = Nothing, Optional Local As Object = Nothing)
            Dim fn = System.IO.Path.GetFullPath(CStr(Arg(Filename, FullName)))
            Dim fmt = If(IsNo(FileFormat), WorkbookIO.FormatOf(fn), CType(CInt(FileFormat), XlFileFormat))
            If System.IO.Path.GetExtension(fn) = "" Then fn &= WorkbookIO.ExtensionOf(fmt)
            If File.Exists(fn) AndAlso Not App.DisplayAlerts Then File.Delete(fn)
            WorkbookIO.Save(Me, fn, fmt)
            SetPath(System.IO.Path.GetDirectoryName(fn), System.IO.Path.GetFileName(fn))
            _format = fmt
            Saved = True
        End Sub

        Public Sub SaveCopyAs(Optional Filename As Object = Nothing)
            Dim fn = System.IO.Path.GetFullPath(CStr(Filename))
            WorkbookIO.Save(Me, fn, WorkbookIO.FormatOf(fn))
        End Sub

        Public Sub Close(Optional SaveChanges As Object = Nothing, Optional Filename As Object = Nothing, Optional RouteWorkbook As Object = Nothing) Implements _Workbook.Close
            If Not IsNo(SaveChanges) AndAlso CBool(SaveChanges) Then
                If Not IsNo(Filename) Then SaveAs(Filename) Else Save()
            End If
            App.WorkbookList.List.Remove(Me)
            If App.ClipRange IsNot Nothing AndAlso App.ClipRange.Sheet.Book Is Me Then App.ClipRange = Nothing
            If App.ActiveWorkbookObj Is Me Then
                App.ActiveWorkbookObj = Nothing
                App.RaiseWorkbookDeactivate(Me)
                ' The window under this one comes to the front: the workbook that was active last.
                If App.WorkbookList.Count > 0 Then App.WorkbookList.List.OrderByDescending(Function(b) b.ActivatedAt).First().Activate()
            End If
        End Sub

        Public Sub ChangeFileAccess(Mode As XlFileAccess, Optional WritePassword As Object = Nothing, Optional Notify As Object = Nothing)
            IsReadOnly = Mode = XlFileAccess.xlReadOnly
        End Sub

        Public Sub Protect(Optional Password As Object = Nothing, Optional [Structure] As Object = Nothing, Optional Windows As Object = Nothing)
            ProtectStructure = CBool(Arg([Structure], True))
        End Sub

        Public Sub Unprotect(Optional Password As Object = Nothing)
            ProtectStructure = False
        End Sub

        Public Sub PrintOutEx(Optional From As Object = Nothing, Optional [To] As Object = Nothing, Optional Copies As Object = Nothing, Optional Preview As Object = Nothing,
                              Optional ActivePrinter As Object = Nothing, Optional PrintToFile As Object = Nothing, Optional Collate As Object = Nothing,
                              Optional PrToFileName As Object = Nothing, Optional IgnorePrintAreas As Object = Nothing)
            Dim sheets = SheetList.Where(Function(s) s.Visible = XlSheetVisibility.xlSheetVisible).ToArray()
            If CBool(Arg(PrintToFile, False)) AndAlso Not IsNo(PrToFileName) Then PdfWriter.Write(sheets, CStr(PrToFileName)) Else App.PrintPreviewOf(sheets)
        End Sub

        Public Sub ExportAsFixedFormat(Type As XlFixedFormatType, Optional Filename As Object = Nothing, Optional Quality As Object = Nothing, Optional IncludeDocProperties As Object = Nothing,
                                       Optional IgnorePrintAreas As Object = Nothing, Optional From As Object = Nothing, Optional [To] As Object = Nothing,
                                       Optional OpenAfterPublish As Object = Nothing, Optional FixedFormatExtClassPtr As Object = Nothing)
            PdfWriter.Write(SheetList.Where(Function(s) s.Visible = XlSheetVisibility.xlSheetVisible).ToArray(), CStr(Filename))
        End Sub

        Friend Sub Place(ws As Worksheet, Before As Object, After As Object, atEnd As Boolean)
            Dim b = TryCast(Before, Worksheet), a = TryCast(After, Worksheet)
            If b IsNot Nothing AndAlso b.Book Is Me Then
                SheetList.Insert(SheetList.IndexOf(b), ws)
            ElseIf a IsNot Nothing AndAlso a.Book Is Me Then
                SheetList.Insert(SheetList.IndexOf(a) + 1, ws)
            ElseIf atEnd Then
                SheetList.Add(ws)
            Else
                SheetList.Insert(SheetList.IndexOf(ActiveSheetObj), ws)
            End If
            ws.Book = Me
        End Sub

        Public Overrides Function ToString() As String
            Return _name
        End Function
    End Class

    <ComVisible(True)>
    Public Class Sheets
        Implements IEnumerable

        Friend ReadOnly Book As Workbook
        Friend ReadOnly List As List(Of Worksheet)

        Friend Sub New(book As Workbook, list As List(Of Worksheet))
            Me.Book = book
            Me.List = list
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Object) As Object
            Get
                If TypeOf Index Is String Then
                    Dim s = List.FirstOrDefault(Function(x) String.Equals(x.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
                    If s Is Nothing Then Throw New COMException("Subscript out of range", &H8002000B)
                    Return s
                End If
                Dim i = CInt(Index)
                If i < 1 OrElse i > List.Count Then Throw New COMException("Subscript out of range", &H8002000B)
                Return List(i - 1)
            End Get
        End Property

        Public Function Add(Optional Before As Object = Nothing, Optional After As Object = Nothing, Optional Count As Object = Nothing, Optional Type As Object = Nothing) As Object
            Dim n = CInt(Arg(Count, 1))
            Dim last As Worksheet = Nothing
            For k = 1 To n
                Dim i = Book.SheetList.Count + 1
                Do While Book.SheetList.Any(Function(s) String.Equals(s.Name, "Sheet" & i, StringComparison.OrdinalIgnoreCase))
                    i += 1
                Loop
                Dim ws As New Worksheet(Book, "Sheet" & i)
                If last IsNot Nothing AndAlso Not IsNo(After) Then
                    Book.Place(ws, Nothing, last, False)
                Else
                    Book.Place(ws, Before, After, False)
                End If
                last = ws
                Book.App.RaiseNewSheet(Book, ws)
            Next
            last.Activate()
            Return last
        End Function

        Public Sub Copy(Optional Before As Object = Nothing, Optional After As Object = Nothing)
            If Not (IsNo(Before) AndAlso IsNo(After)) Then
                For Each s In List.ToList()
                    s.Copy(Before, After)
                Next
                Return
            End If
            Dim target = Book.App.WorkbookList.AddNew(1)
            target.SheetList.Clear()
            For Each s In List
                target.SheetList.Add(s.CloneTo(target))
            Next
            target.ActiveSheetObj = target.SheetList(0)
        End Sub

        Public Sub [Select](Optional Replace As Object = Nothing)
            If List.Count > 0 Then List(0).Activate()
        End Sub

        Public Sub PrintPreview(Optional EnableChanges As Object = Nothing)
            Book.App.PrintPreviewOf(List.ToArray())
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List.ToList().GetEnumerator()
        End Function
    End Class

    <ComVisible(True)>
    Public Class Window
        Friend ReadOnly Book As Workbook

        Friend Sub New(book As Workbook)
            Me.Book = book
        End Sub

        Private _caption As Object
        ' The window's title: the workbook's name until one is set.
        Public Property Caption As Object
            Get
                Return If(_caption, Book.Name)
            End Get
            Set(value As Object)
                _caption = value
            End Set
        End Property

        Public ReadOnly Property Hwnd As Integer
            Get
                Return Book.App.Hwnd
            End Get
        End Property

        Public ReadOnly Property ActiveSheet As Object
            Get
                Return Book.ActiveSheetObj
            End Get
        End Property

        Public ReadOnly Property ActiveCell As Range
            Get
                Dim s = Book.ActiveSheetObj
                If s.ActCell Is Nothing Then s.ActCell = New Range(s, 1, 1, 1, 1)
                Return s.ActCell
            End Get
        End Property

        Public ReadOnly Property Selection As Object
            Get
                Return RangeSelection
            End Get
        End Property

        Public ReadOnly Property RangeSelection As Range
            Get
                Dim s = Book.ActiveSheetObj
                If s.Sel Is Nothing Then s.Sel = New Range(s, 1, 1, 1, 1)
                Return s.Sel
            End Get
        End Property

        Public ReadOnly Property SelectedSheets As Sheets
            Get
                Return New Sheets(Book, New List(Of Worksheet) From {Book.ActiveSheetObj})
            End Get
        End Property

        Public ReadOnly Property SheetViews As Object
            Get
                Return SelectedSheets
            End Get
        End Property

        Public Property DisplayGridlines As Boolean = True
        Public Property DisplayFormulas As Boolean
        Public Property DisplayZeros As Boolean = True
        Public Property DisplayHeadings As Boolean = True
        Public Property DisplayVerticalScrollBar As Boolean = True
        Public Property DisplayHorizontalScrollBar As Boolean = True
        Public Property DisplayWorkbookTabs As Boolean = True
        Public Property FreezePanes As Boolean
        Public Property SplitRow As Integer
        Public Property SplitColumn As Integer
        Public Property ScrollRow As Integer = 1
        Public Property Zoom As Object = 100
        Public Property View As XlWindowView = XlWindowView.xlNormalView
        Public Property Visible As Boolean = True

        Private _state As XlWindowState = XlWindowState.xlMaximized
        Public Property WindowState As XlWindowState
            Get
                Return _state
            End Get
            Set(value As XlWindowState)
                _state = value
                Book.App.RaiseWindowResize(Book, Me)
            End Set
        End Property

        ' Sheet points to screen pixels as Excel converts them: counted from the sheet's top-left corner where the host
        ' window shows it now (moved or scrolled), at 96 DPI and the window's Zoom.
        Public Function PointsToScreenPixelsX(Points As Integer) As Integer
            Return HostWindow.SheetOrigin().X + PixelsOf(Points)
        End Function

        Public Function PointsToScreenPixelsY(Points As Integer) As Integer
            Return HostWindow.SheetOrigin().Y + PixelsOf(Points)
        End Function

        Friend Function PixelsOf(points As Double) As Integer
            Return CInt(points * 96 / 72 * CDbl(Zoom) / 100)
        End Function
    End Class

    Public Class Windows
        Implements IEnumerable
        Private ReadOnly List As List(Of Window)
        Friend Sub New(items As IEnumerable(Of Window))
            List = items.ToList()
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(Index As Object) As Window
            Get
                If TypeOf Index Is String Then Return List.First(Function(w) String.Equals(w.Book.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
                Return List(CInt(Index) - 1)
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List.GetEnumerator()
        End Function
    End Class

    Public Class Name
        Friend ReadOnly Owner As Names
        Friend Sub New(owner As Names)
            Me.Owner = owner
        End Sub
        Public Property Name As String
        Public Property RefersTo As Object
        Public ReadOnly Property RefersToRange As Range
            Get
                Dim s = CStr(RefersTo).TrimStart("="c)
                Try
                    Return Owner.Book.ActiveSheetObj.ParseAddress(s, Nothing)
                Catch ex As COMException
                    Return Nothing
                End Try
            End Get
        End Property
        Public Sub Delete()
            Owner.List.Remove(Me)
        End Sub
    End Class

    Public Class Names
        Implements IEnumerable
        Friend ReadOnly Book As Workbook
        Friend ReadOnly List As New List(Of Name)
        Friend Sub New(book As Workbook)
            Me.Book = book
        End Sub
        Friend Function Find(nm As String) As Name
            Return List.FirstOrDefault(Function(n) String.Equals(n.Name, nm, StringComparison.OrdinalIgnoreCase))
        End Function
        Friend Function NameFor(r As Range) As Name
            Dim a = r.Address(True, True, XlReferenceStyle.xlA1, True)
            Return List.FirstOrDefault(Function(n) n.RefersToRange IsNot Nothing AndAlso n.RefersToRange.Equals(r))
        End Function
        Public Function Add(Optional Name As Object = Nothing, Optional RefersTo As Object = Nothing, Optional Visible As Object = Nothing, Optional MacroType As Object = Nothing,
                            Optional ShortcutKey As Object = Nothing, Optional Category As Object = Nothing, Optional NameLocal As Object = Nothing,
                            Optional RefersToLocal As Object = Nothing, Optional CategoryLocal As Object = Nothing, Optional RefersToR1C1 As Object = Nothing,
                            Optional RefersToR1C1Local As Object = Nothing) As Name
            Dim nm = CStr(Arg(Name, NameLocal))
            Dim ref = Arg(RefersTo, Arg(RefersToLocal, RefersToR1C1))
            If TypeOf ref Is Range Then
                Dim r = DirectCast(ref, Range)
                ref = "='" & r.Sheet.Name & "'!" & r.Address()
            End If
            Dim existing = Find(nm)
            If existing IsNot Nothing Then List.Remove(existing)
            Dim n As New Name(Me) With {.Name = nm, .RefersTo = CStr(ref)}
            List.Add(n)
            Return n
        End Function
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List.ToList().GetEnumerator()
        End Function
    End Class

    Public Class Style
        Friend Owner As Styles
        Public Property Name As String
        Public Property BuiltIn As Boolean
        Public Property NumberFormat As String = "General"
        Public Sub Delete()
            Owner.List.Remove(Me)
        End Sub
    End Class

    Public Class Styles
        Friend ReadOnly List As New List(Of Style)
        Friend Sub New()
            For Each n In {"Normal", "Comma", "Comma [0]", "Currency", "Currency [0]", "Percent", "Hyperlink", "Followed Hyperlink"}
                List.Add(New Style With {.Owner = Me, .Name = n, .BuiltIn = True})
            Next
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(Index As Object) As Style
            Get
                If TypeOf Index Is String Then Return List.First(Function(s) s.Name = CStr(Index))
                Return List(CInt(Index) - 1)
            End Get
        End Property
    End Class

    Public Class ProtectedViewWindow
        Friend Book As Workbook
        ' Leaving protected view opens the file as a normal workbook.
        Public Function Edit(Optional WriteResPassword As Object = Nothing, Optional UpdateLinks As Object = Nothing) As Workbook
            Book.App.ProtectedList.Remove(Me)
            Book.IsReadOnly = False
            Return Book.App.WorkbookList.Join(Book)
        End Function
    End Class

    Public Class ProtectedViewWindows
        Private ReadOnly App As Application
        Private ReadOnly List As List(Of ProtectedViewWindow)
        Friend Sub New(app As Application)
            Me.App = app
            List = app.ProtectedList
        End Sub
        ' Opens the file read-only in a protected view window and raises ProtectedViewWindowOpen.
        Public Function Open(Filename As String, Optional Password As Object = Nothing, Optional AddToMru As Object = Nothing, Optional RepairMode As Object = Nothing) As ProtectedViewWindow
            Dim w As New ProtectedViewWindow With {.Book = App.WorkbookList.Read(Filename, Nothing)}
            w.Book.IsReadOnly = True
            List.Add(w)
            App.RaiseProtectedViewWindowOpen(w)
            Return w
        End Function
        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property
    End Class
End Namespace
