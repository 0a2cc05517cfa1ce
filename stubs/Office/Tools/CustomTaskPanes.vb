' Stand-in for VSTO's task panes and smart tags (Microsoft.Office.Tools.CustomTaskPane(Collection), SmartTagCollection):
' a pane's size, place and visibility; the add-in makes no pane, so its collection holds none.
Imports Microsoft.Office.Core

Namespace Microsoft.Office.Tools
    Public Class CustomTaskPane
        Private _visible As Boolean
        Private _dock As MsoCTPDockPosition = MsoCTPDockPosition.msoCTPDockPositionRight
        Public Property Width As Integer = 300
        Public Property Height As Integer = 200
        Public Event VisibleChanged As EventHandler
        Public Event DockPositionChanged As EventHandler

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
    End Class

    Public Class CustomTaskPaneCollection
        Implements IDisposable

        Public Sub BeginInit()
        End Sub

        Public Sub EndInit()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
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
