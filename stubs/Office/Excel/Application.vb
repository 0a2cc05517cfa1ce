' Stand-in for Excel (Microsoft.Office.Interop.Excel): the Application object, its events, dialogs and WorksheetFunction.
Imports System.Runtime.InteropServices

Namespace Microsoft.Office.Interop.Excel

    Public Interface _Application
        Property Calculation As XlCalculation
        ReadOnly Property Hwnd As Integer
        Property ScreenUpdating As Boolean
    End Interface

    Public Delegate Sub AppEvents_WorkbookActivateEventHandler(Wb As Workbook)
    Public Delegate Sub AppEvents_WorkbookDeactivateEventHandler(Wb As Workbook)
    Public Delegate Sub AppEvents_WorkbookNewSheetEventHandler(Wb As Workbook, Sh As Object)
    Public Delegate Sub AppEvents_SheetActivateEventHandler(Sh As Object)
    Public Delegate Sub AppEvents_SheetSelectionChangeEventHandler(Sh As Object, Target As Range)
    Public Delegate Sub AppEvents_WindowResizeEventHandler(Wb As Workbook, Wn As Window)
    Public Delegate Sub AppEvents_ProtectedViewWindowOpenEventHandler(Pvw As ProtectedViewWindow)

    <ComVisible(True)>
    <ProgId("Excel.Application")>
    <Guid("00024500-0000-0000-C000-000000000046")>
    <ClassInterface(ClassInterfaceType.AutoDispatch)>
    Public Class Application
        Implements _Application

        Public Event WorkbookActivate As AppEvents_WorkbookActivateEventHandler
        Public Event WorkbookDeactivate As AppEvents_WorkbookDeactivateEventHandler
        Public Event WorkbookNewSheet As AppEvents_WorkbookNewSheetEventHandler
        Public Event SheetActivate As AppEvents_SheetActivateEventHandler
        Public Event SheetSelectionChange As AppEvents_SheetSelectionChangeEventHandler
        Public Event WindowResize As AppEvents_WindowResizeEventHandler
        Public Event ProtectedViewWindowOpen As AppEvents_ProtectedViewWindowOpenEventHandler

        Friend ReadOnly WorkbookList As Workbooks
        Friend ActiveWorkbookObj As Workbook
        Friend ClipRange As Range
        Friend ClipCut As Boolean
        Friend ReadOnly LastFind As New FindState
        Friend ReadOnly ProtectedList As New List(Of ProtectedViewWindow)
        Private _visible As Boolean
        Private ReadOnly _wf As WorksheetFunction
        Private ReadOnly _findFormat As New CellFormat

        Public Sub New()
            WorkbookList = New Workbooks(Me)
            _wf = New WorksheetFunction(Me)
        End Sub

        ' ---- events ----

        Friend Sub RaiseWorkbookActivate(wb As Workbook)
            If EnableEvents Then RaiseEvent WorkbookActivate(wb)
        End Sub
        Friend Sub RaiseWorkbookDeactivate(wb As Workbook)
            If EnableEvents Then RaiseEvent WorkbookDeactivate(wb)
        End Sub
        Friend Sub RaiseNewSheet(wb As Workbook, sh As Object)
            If EnableEvents Then RaiseEvent WorkbookNewSheet(wb, sh)
        End Sub
        Friend Sub RaiseSheetActivate(sh As Worksheet)
            If EnableEvents Then RaiseEvent SheetActivate(sh)
        End Sub
        Friend Sub RaiseSelectionChange(sh As Worksheet, target As Range)
            If EnableEvents Then RaiseEvent SheetSelectionChange(sh, target)
        End Sub
        Friend Sub RaiseWindowResize(wb As Workbook, wn As Window)
            If EnableEvents Then RaiseEvent WindowResize(wb, wn)
        End Sub
        Friend Sub RaiseProtectedViewWindowOpen(pvw As ProtectedViewWindow)
            If EnableEvents Then RaiseEvent ProtectedViewWindowOpen(pvw)
        End Sub

        ' ---- state ----

        Public ReadOnly Property Version As String
            Get
                Return "16.0"
            End Get
        End Property

        Public Property Caption As String = "Excel"
        Public Property StandardFont As String = "Calibri"
        Public Property ScreenUpdating As Boolean = True Implements _Application.ScreenUpdating
        Public Property DisplayAlerts As Boolean = True
        Public Property AskToUpdateLinks As Boolean = True
        Public Property EnableEvents As Boolean = True
        Public Property Calculation As XlCalculation = XlCalculation.xlCalculationAutomatic Implements _Application.Calculation
        Public Property Cursor As XlMousePointer = XlMousePointer.xlDefault
        Public Property SheetsInNewWorkbook As Integer = 1
        Public Property ShowWindowsInTaskbar As Boolean = True
        Public Property PrintCommunication As Boolean = True
        Public Property ActivePrinter As String = "PDF"

        ' The user's XLSTART folder, where Excel opens every workbook at start.
        Public ReadOnly Property StartupPath As String
            Get
                Return Global.System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Microsoft", "Excel", "XLSTART")
            End Get
        End Property

        ' Excel's main window handle: there is no Windows window here, so it is 0.
        Public ReadOnly Property Hwnd As Integer Implements _Application.Hwnd
            Get
                Return 0
            End Get
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                If value Then HostWindow.ShowFor(Me)
            End Set
        End Property

        Private _state As XlWindowState = XlWindowState.xlMaximized
        Public Property WindowState As XlWindowState
            Get
                Return _state
            End Get
            Set(value As XlWindowState)
                _state = value
                If ActiveWorkbookObj IsNot Nothing Then RaiseWindowResize(ActiveWorkbookObj, ActiveWorkbookObj.WindowObj)
            End Set
        End Property

        Public Property CutCopyMode As XlCutCopyMode
            Get
                If ClipRange Is Nothing Then Return 0
                Return If(ClipCut, XlCutCopyMode.xlCut, XlCutCopyMode.xlCopy)
            End Get
            Set(value As XlCutCopyMode)
                If CInt(value) = 0 Then ClipRange = Nothing : ClipCut = False
            End Set
        End Property

        Friend Sub PutOnClipboard(r As Range)
            If CLng(r.A.Rows) * r.A.Cols > 100000 Then Return
            Dim sb As New System.Text.StringBuilder
            For i = r.A.R1 To r.A.R2
                Dim cells As New List(Of String)
                For j = r.A.C1 To r.A.C2
                    cells.Add(r.Sheet.TextOf(r.Sheet.CellAt(i, j, False)))
                Next
                sb.Append(String.Join(vbTab, cells)).Append(vbCrLf)
            Next
            Try
                Clipboard.SetText(sb.ToString())
            Catch ex As Exception
            End Try
        End Sub

        ' ---- workbooks, sheets, ranges ----

        Public ReadOnly Property Workbooks As Workbooks
            Get
                Return WorkbookList
            End Get
        End Property

        Public ReadOnly Property ActiveWorkbook As Workbook
            Get
                Return ActiveWorkbookObj
            End Get
        End Property

        Public ReadOnly Property ActiveSheet As Object
            Get
                Return If(ActiveWorkbookObj Is Nothing, Nothing, ActiveWorkbookObj.ActiveSheetObj)
            End Get
        End Property

        Private ReadOnly Property Sh As Worksheet
            Get
                If ActiveWorkbookObj Is Nothing Then Throw New COMException("Exception from HRESULT: 0x800A03EC", &H800A03EC)
                Return ActiveWorkbookObj.ActiveSheetObj
            End Get
        End Property

        Public ReadOnly Property ActiveWindow As Window
            Get
                Return If(ActiveWorkbookObj Is Nothing, Nothing, ActiveWorkbookObj.WindowObj)
            End Get
        End Property

        Public ReadOnly Property Windows As Windows
            Get
                Return New Windows(WorkbookList.List.Select(Function(b) b.WindowObj))
            End Get
        End Property

        Public ReadOnly Property Selection As Object
            Get
                If ActiveWorkbookObj Is Nothing Then Return Nothing
                If Sh.SelShape IsNot Nothing Then Return Sh.SelShape
                Return ActiveWindow.RangeSelection
            End Get
        End Property

        Public ReadOnly Property ActiveCell As Range
            Get
                If ActiveWorkbookObj Is Nothing Then Return Nothing
                Return ActiveWindow.ActiveCell
            End Get
        End Property

        Public ReadOnly Property Sheets As Sheets
            Get
                Return If(ActiveWorkbookObj Is Nothing, Nothing, ActiveWorkbookObj.Sheets)
            End Get
        End Property

        Public ReadOnly Property Worksheets As Sheets
            Get
                Return If(ActiveWorkbookObj Is Nothing, Nothing, ActiveWorkbookObj.Worksheets)
            End Get
        End Property

        Public ReadOnly Property Cells As Range
            Get
                Return Sh.Cells
            End Get
        End Property

        Public ReadOnly Property Rows As Range
            Get
                Return Sh.Rows
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return Sh.Columns
            End Get
        End Property

        Public ReadOnly Property Range(Cell1 As Object, Optional Cell2 As Object = Nothing) As Range
            Get
                Return Sh.MakeRange(Cell1, Cell2, Nothing)
            End Get
        End Property

        ' A formula's references between A1 and R1C1, counted from RelativeTo (the active cell when omitted),
        ' their $ marks set by ToAbsolute when given.
        Public Function ConvertFormula(Formula As Object, FromReferenceStyle As XlReferenceStyle, Optional ToReferenceStyle As Object = Nothing,
                                       Optional ToAbsolute As Object = Nothing, Optional RelativeTo As Object = Nothing) As Object
            Dim cell = If(TryCast(RelativeTo, Range), ActiveCell), f = CStr(Formula)
            If FromReferenceStyle = XlReferenceStyle.xlR1C1 Then f = FromR1C1(f, cell.Row, cell.Column)
            If ToAbsolute IsNot Nothing Then f = SetAbsolute(f, CType(ToAbsolute, XlReferenceType))
            If CInt(Arg(ToReferenceStyle, FromReferenceStyle)) = XlReferenceStyle.xlR1C1 Then f = ToR1C1(f, cell.Row, cell.Column)
            Return f
        End Function

        Public Function Intersect(Arg1 As Range, Arg2 As Range, ParamArray Args As Object()) As Range
            Dim cur = Arg1.Rects
            For Each o In New Object() {Arg2}.Concat(Args)
                Dim r = TryCast(o, Range)
                If r Is Nothing Then Continue For
                If r.Sheet IsNot Arg1.Sheet Then Throw New COMException("Intersect method of Application class failed", &H800A03EC)
                Dim nxt As New List(Of Rect)
                For Each a In cur
                    For Each b In r.Rects
                        Dim x = a.Intersect(b)
                        If x IsNot Nothing Then nxt.Add(x)
                    Next
                Next
                cur = nxt
            Next
            If cur.Count = 0 Then Return Nothing
            Return New Range(Arg1.Sheet, cur)
        End Function

        Public Function Union(Arg1 As Range, Arg2 As Range, ParamArray Args As Object()) As Range
            Dim all As New List(Of Rect)(Arg1.Rects)
            For Each o In New Object() {Arg2}.Concat(Args)
                Dim r = TryCast(o, Range)
                If r Is Nothing Then Continue For
                If r.Sheet IsNot Arg1.Sheet Then Throw New COMException("Union method of Application class failed", &H800A03EC)
                For Each b In r.Rects
                    If Not all.Any(Function(a) a.R1 <= b.R1 AndAlso b.R2 <= a.R2 AndAlso a.C1 <= b.C1 AndAlso b.C2 <= a.C2) Then all.Add(b)
                Next
            Next
            Dim joined = True
            Do While joined
                joined = False
                For i = 0 To all.Count - 1
                    For j = 0 To all.Count - 1
                        If i = j Then Continue For
                        Dim a = all(i), b = all(j)
                        If (a.C1 = b.C1 AndAlso a.C2 = b.C2 AndAlso a.R2 + 1 = b.R1) OrElse (a.R1 = b.R1 AndAlso a.R2 = b.R2 AndAlso a.C2 + 1 = b.C1) Then
                            all(i) = New Rect(a.R1, a.C1, b.R2, b.C2)
                            all.RemoveAt(j)
                            joined = True
                            Exit For
                        End If
                    Next
                    If joined Then Exit For
                Next
            Loop
            Return New Range(Arg1.Sheet, all)
        End Function

        Public ReadOnly Property WorksheetFunction As WorksheetFunction
            Get
                Return _wf
            End Get
        End Property

        Public ReadOnly Property FindFormat As CellFormat
            Get
                Return _findFormat
            End Get
        End Property

        Public ReadOnly Property ActiveProtectedViewWindow As ProtectedViewWindow
            Get
                Return ProtectedList.LastOrDefault()
            End Get
        End Property

        Public ReadOnly Property ProtectedViewWindows As ProtectedViewWindows
            Get
                Return New ProtectedViewWindows(Me)
            End Get
        End Property

        Public ReadOnly Property CommandBars As New Microsoft.Office.Core.CommandBars

        Public ReadOnly Property FileDialog(fileDialogType As Microsoft.Office.Core.MsoFileDialogType) As Microsoft.Office.Core.FileDialog
            Get
                Return New Microsoft.Office.Core.FileDialog()
            End Get
        End Property

        Public ReadOnly Property Dialogs(Index As XlBuiltInDialog) As Dialog
            Get
                Return New Dialog(Me, Index)
            End Get
        End Property

        ' ---- methods ----

        Public Function InchesToPoints(Inches As Double) As Double
            Return Inches * 72
        End Function

        Public Function CentimetersToPoints(Centimeters As Double) As Double
            Return Centimeters * 72 / 2.54
        End Function

        Public Sub Calculate()
        End Sub

        Public Function Wait(Time As Object) As Boolean
            Dim t = CDate(Time)
            Do While Date.Now < t
                System.Threading.Thread.Sleep(20)
                System.Windows.Forms.Application.DoEvents()
            Loop
            Return True
        End Function

        Public Sub SendKeys(Keys As Object, Optional Wait As Object = Nothing)
            Try
                System.Windows.Forms.SendKeys.SendWait(CStr(Keys))
            Catch ex As Exception
            End Try
        End Sub

        ' There is no VBA here: every macro is missing, as Excel reports for a macro it can't find.
        Public Function Run(Macro As Object, ParamArray Args As Object()) As Object
            Throw New COMException("Cannot run the macro '" & CStr(Macro) & "'. The macro may not be available in this workbook or all macros may be disabled.", &H800A03EC)
        End Function

        Friend Sub PrintPreviewOf(sheets As Worksheet())
        End Sub

        Public Function InputBox(Prompt As String, Optional Title As Object = Nothing, Optional [Default] As Object = Nothing, Optional Left As Object = Nothing,
                                 Optional Top As Object = Nothing, Optional HelpFile As Object = Nothing, Optional HelpContextID As Object = Nothing,
                                 Optional Type As Object = Nothing) As Object
            Dim t = CInt(Arg(Type, 2))
            Dim dflt = If(TypeOf [Default] Is Range, DirectCast([Default], Range).Address(External:=False), CStr(Arg([Default], "")))
            If t = 8 AndAlso IsNo([Default]) AndAlso ActiveWorkbookObj IsNot Nothing Then dflt = ActiveWindow.RangeSelection.Address()
            Do
                Dim answer = InputDialog.Ask(Prompt, CStr(Arg(Title, "Input")), dflt)
                If answer Is Nothing Then Return False
                Try
                    Select Case t
                        Case 8
                            Dim s = answer.TrimStart("="c)
                            If s.StartsWith("[") Then s = s.Substring(s.IndexOf("]"c) + 1)
                            Return Sh.ParseAddress(s, Nothing)
                        Case 1
                            Return CDbl(answer)
                        Case 4
                            Return CBool(answer)
                        Case Else
                            Return answer
                    End Select
                Catch ex As Exception
                    MessageBox.Show("The reference that you typed is not valid.", "Excel")
                    dflt = answer
                End Try
            Loop
        End Function

        Public Function GetOpenFilename(Optional FileFilter As Object = Nothing, Optional FilterIndex As Object = Nothing, Optional Title As Object = Nothing,
                                        Optional ButtonText As Object = Nothing, Optional MultiSelect As Object = Nothing) As Object
            Using d As New OpenFileDialog
                d.Filter = WinFilter(FileFilter)
                d.FilterIndex = CInt(Arg(FilterIndex, 1))
                If Not IsNo(Title) Then d.Title = CStr(Title)
                d.Multiselect = CBool(Arg(MultiSelect, False))
                If d.ShowDialog() <> DialogResult.OK Then Return False
                If Not d.Multiselect Then Return d.FileName
                Dim arr = Array.CreateInstance(GetType(Object), {d.FileNames.Length}, {1})
                For i = 0 To d.FileNames.Length - 1
                    arr.SetValue(d.FileNames(i), i + 1)
                Next
                Return arr
            End Using
        End Function

        ' Excel's "Text (*.txt),*.txt,All (*.*),*.*" as WinForms' "Text (*.txt)|*.txt|All (*.*)|*.*".
        Private Shared Function WinFilter(f As Object) As String
            If IsNo(f) OrElse CStr(f) = "" Then Return "All Files (*.*)|*.*"
            Dim p = CStr(f).Split(","c)
            Dim parts As New List(Of String)
            For i = 0 To p.Length - 2 Step 2
                parts.Add(p(i).Trim() & "|" & p(i + 1).Trim().Replace(","c, ";"c))
            Next
            Return String.Join("|", parts)
        End Function
    End Class

    ' The small box InputBox shows: a prompt, a text field for the answer (an address for Type:=8), OK and Cancel.
    Friend Class InputDialog
        Inherits Form

        Private ReadOnly Answer As New TextBox With {.Name = "RefEdit", .Left = 12, .Top = 70, .Width = 300}

        Friend Shared Function Ask(prompt As String, title As String, dflt As String) As String
            Using f As New InputDialog(prompt, title, dflt)
                Return If(f.ShowDialog() = DialogResult.OK, f.Answer.Text, Nothing)
            End Using
        End Function

        Private Sub New(prompt As String, title As String, dflt As String)
            Text = title
            ClientSize = New Size(324, 136)
            FormBorderStyle = FormBorderStyle.FixedDialog
            StartPosition = FormStartPosition.CenterScreen
            MinimizeBox = False : MaximizeBox = False
            Dim lbl As New Label With {.Name = "Prompt", .Text = prompt, .Left = 12, .Top = 10, .Width = 300, .Height = 56}
            Dim ok As New Button With {.Name = "OK", .Text = "OK", .Left = 156, .Top = 100, .Width = 75, .DialogResult = DialogResult.OK}
            Dim cancel As New Button With {.Name = "Cancel", .Text = "Cancel", .Left = 237, .Top = 100, .Width = 75, .DialogResult = DialogResult.Cancel}
            Answer.Text = dflt
            Controls.AddRange({lbl, Answer, ok, cancel})
            AcceptButton = ok : CancelButton = cancel
        End Sub
    End Class

    Public Class Dialog
        Private ReadOnly App As Application
        Private ReadOnly Kind As XlBuiltInDialog
        Friend Sub New(app As Application, kind As XlBuiltInDialog)
            Me.App = app
            Me.Kind = kind
        End Sub
        Public Function Show(ParamArray Args As Object()) As Boolean
            Select Case Kind
                Case XlBuiltInDialog.xlDialogPatterns
                    Using d As New ColorDialog
                        If d.ShowDialog() <> DialogResult.OK Then Return False
                        Dim sel = TryCast(App.Selection, Range)
                        If sel IsNot Nothing Then sel.Interior.Color = ColorTranslator.ToOle(d.Color)
                        Return True
                    End Using
                Case XlBuiltInDialog.xlDialogPrinterSetup
                    Using d As New PrintDialog
                        If d.ShowDialog() <> DialogResult.OK Then Return False
                        App.ActivePrinter = d.PrinterSettings.PrinterName
                        Return True
                    End Using
            End Select
            Return False
        End Function
    End Class

    ' Application.FindFormat: the format a search looks for.
    Public Class CellFormat
        Private _merge As Object
        Public Property MergeCells As Object
            Get
                Return _merge
            End Get
            Set(value As Object)
                _merge = value
            End Set
        End Property
        Public Sub Clear()
            _merge = Nothing
        End Sub
        Friend Function Matches(ws As Worksheet, r As Integer, c As Integer) As Boolean
            Return _merge Is Nothing OrElse CBool(_merge) = (ws.MergedAt(r, c) IsNot Nothing)
        End Function
    End Class

    Public Class WorksheetFunction
        Private ReadOnly App As Application
        Friend Sub New(app As Application)
            Me.App = app
        End Sub

        Private Shared Iterator Function Flat(args As Object()) As IEnumerable(Of KeyValuePair(Of Object, Boolean))
            ' value, and whether it came from a cell or array (where text doesn't count as a number)
            For Each a In args
                If TypeOf a Is Range Then
                    Dim r = DirectCast(a, Range)
                    For Each kv In r.EachCell(False)
                        If Not kv.Value.IsEmpty Then Yield New KeyValuePair(Of Object, Boolean)(kv.Value.Value, True)
                    Next
                ElseIf TypeOf a Is Array AndAlso Not TypeOf a Is String Then
                    For Each x In DirectCast(a, Array)
                        If x IsNot Nothing Then Yield New KeyValuePair(Of Object, Boolean)(x, True)
                    Next
                ElseIf Not IsNo(a) Then
                    Yield New KeyValuePair(Of Object, Boolean)(a, False)
                End If
            Next
        End Function

        Private Shared Function Numbers(args As Object()) As List(Of Double)
            Dim res As New List(Of Double)
            For Each kv In Flat(args)
                If IsNumberType(kv.Key) OrElse TypeOf kv.Key Is Date Then
                    res.Add(ToDouble(kv.Key))
                ElseIf Not kv.Value Then
                    res.Add(CDbl(kv.Key))
                End If
            Next
            Return res
        End Function

        Private Shared Function Fail(name As String) As Exception
            Return New COMException("Unable to get the " & name & " property of the WorksheetFunction class", &H800A03EC)
        End Function

        Public Function Round(Arg1 As Double, Arg2 As Double) As Double
            Dim f = Math.Pow(10, Math.Truncate(Arg2))
            Return Math.Round(Arg1 * f, MidpointRounding.AwayFromZero) / f
        End Function

        Public Function RoundUp(Arg1 As Double, Arg2 As Double) As Double
            Dim f = Math.Pow(10, Math.Truncate(Arg2))
            Dim x = Math.Round(Arg1 * f, 9)
            Return If(x >= 0, Math.Ceiling(x), Math.Floor(x)) / f
        End Function

        Public Function Floor(Arg1 As Double, Arg2 As Double) As Double
            If Arg2 = 0 Then Return 0
            If Arg1 > 0 AndAlso Arg2 < 0 Then Throw Fail("Floor")
            Return Math.Floor(Math.Round(Arg1 / Arg2, 9)) * Arg2
        End Function

        Public Function Ceiling(Arg1 As Double, Arg2 As Double) As Double
            If Arg2 = 0 Then Return 0
            If Arg1 > 0 AndAlso Arg2 < 0 Then Throw Fail("Ceiling")
            Return Math.Ceiling(Math.Round(Arg1 / Arg2, 9)) * Arg2
        End Function

        Public Function CountA(ParamArray Args As Object()) As Double
            Return Flat(Args).Count()
        End Function

        Public Function Max(ParamArray Args As Object()) As Double
            Dim n = Numbers(Args)
            Return If(n.Count = 0, 0, n.Max())
        End Function

        Public Function Clean(Arg1 As String) As String
            Return New String(Arg1.Where(Function(ch) AscW(ch) >= 32).ToArray())
        End Function

        Public Function Transpose(Arg1 As Object) As Object
            Dim src = If(TypeOf Arg1 Is Range, DirectCast(Arg1, Range).Value, Arg1)
            Dim arr = TryCast(src, Array)
            If arr Is Nothing Then Return src
            If arr.Rank = 1 Then
                Dim res = Array.CreateInstance(GetType(Object), {arr.Length, 1}, {1, 1})
                For i = 0 To arr.Length - 1
                    res.SetValue(arr.GetValue(arr.GetLowerBound(0) + i), i + 1, 1)
                Next
                Return res
            End If
            Dim rows = arr.GetLength(0), cols = arr.GetLength(1)
            If cols = 1 Then
                Dim v = Array.CreateInstance(GetType(Object), {rows}, {1})
                For i = 0 To rows - 1
                    v.SetValue(arr.GetValue(arr.GetLowerBound(0) + i, arr.GetLowerBound(1)), i + 1)
                Next
                Return v
            End If
            Dim t = Array.CreateInstance(GetType(Object), {cols, rows}, {1, 1})
            For i = 0 To rows - 1
                For j = 0 To cols - 1
                    t.SetValue(arr.GetValue(arr.GetLowerBound(0) + i, arr.GetLowerBound(1) + j), j + 1, i + 1)
                Next
            Next
            Return t
        End Function
    End Class
End Namespace
