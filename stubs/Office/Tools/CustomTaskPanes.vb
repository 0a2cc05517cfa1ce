' Stand-in for VSTO's task panes and smart tags (Microsoft.Office.Tools.CustomTaskPane(Collection), SmartTagCollection):
' the host window docks each visible pane's control beside the sheet.
Imports Microsoft.Office.Core

Namespace Microsoft.Office.Tools
    Public Class CustomTaskPane
        Implements IDisposable
        Private _visible As Boolean
        Private _dock As MsoCTPDockPosition = MsoCTPDockPosition.msoCTPDockPositionRight
        Public ReadOnly Property Control As UserControl
        Public ReadOnly Property Title As String
        Public ReadOnly Property Window As Object
        Public Property Width As Integer = 300
        Public Property Height As Integer = 200
        Public Property DockPositionRestrict As MsoCTPDockPositionRestrict
        Public Event VisibleChanged As EventHandler
        Public Event DockPositionChanged As EventHandler

        Friend Sub New(control As UserControl, title As String, window As Object)
            Me.Control = control : Me.Title = title : Me.Window = window
        End Sub

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                If value = _visible Then Return
                _visible = value
                RaiseEvent VisibleChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property DockPosition As MsoCTPDockPosition
            Get
                Return _dock
            End Get
            Set(value As MsoCTPDockPosition)
                If value = _dock Then Return
                _dock = value
                RaiseEvent DockPositionChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
            If Control IsNot Nothing Then Control.Dispose()
        End Sub
    End Class

    Public Class CustomTaskPaneCollection
        Implements IEnumerable(Of CustomTaskPane), IDisposable
        Private ReadOnly panes As New List(Of CustomTaskPane)

        Default Public ReadOnly Property Item(index As Integer) As CustomTaskPane
            Get
                Return panes(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return panes.Count
            End Get
        End Property

        Public Function Add(control As UserControl, title As String) As CustomTaskPane
            Return Add(control, title, Nothing)
        End Function

        Public Function Add(control As UserControl, title As String, window As Object) As CustomTaskPane
            Dim pane As New CustomTaskPane(control, title, window)
            panes.Add(pane)
            Return pane
        End Function

        Public Function Remove(customTaskPane As CustomTaskPane) As Boolean
            customTaskPane.Visible = False
            Return panes.Remove(customTaskPane)
        End Function

        Public Sub RemoveAt(index As Integer)
            Remove(panes(index))
        End Sub

        Public Sub BeginInit()
        End Sub

        Public Sub EndInit()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            For Each p In panes.ToArray()
                Remove(p)
            Next
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of CustomTaskPane) Implements IEnumerable(Of CustomTaskPane).GetEnumerator
            Return panes.ToList().GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    ' Smart tags belong to documents; an add-in's collection stays empty here.
    Public Class SmartTagCollection
        Implements IDisposable

        Public Sub BeginInit()
        End Sub

        Public Sub EndInit()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
End Namespace
