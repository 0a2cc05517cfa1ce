' Stand-in for the Office core command bars (Microsoft.Office.Core.CommandBars and its controls):
' bars and controls held in memory; the host window draws the add-in's buttons and runs Execute on a click.
Namespace Microsoft.Office.Core
    Public Delegate Sub _CommandBarButtonEvents_ClickEventHandler(Ctrl As CommandBarButton, ByRef CancelDefault As Boolean)

    Public Class CommandBars
        Implements IEnumerable
        Private ReadOnly bars As New List(Of CommandBar)

        ' Excel's built-in bars are known by name; a bar asked for by a name not yet seen is made then.
        Default Public ReadOnly Property Item(Index As Object) As CommandBar
            Get
                If TypeOf Index Is String Then
                    Dim bar = bars.Find(Function(b) String.Equals(b.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
                    If bar Is Nothing Then bar = Add(CStr(Index))
                    Return bar
                End If
                Return bars(CInt(Index) - 1)
            End Get
        End Property

        Public Function Add(Optional Name As Object = Nothing, Optional Position As Object = Nothing, Optional MenuBar As Object = Nothing, Optional Temporary As Object = Nothing) As CommandBar
            Dim bar As New CommandBar(If(Name Is Nothing, "Custom " & (bars.Count + 1), CStr(Name)))
            bars.Add(bar)
            Return bar
        End Function

        Public Function FindControl(Optional Type As Object = Nothing, Optional Id As Object = Nothing, Optional Tag As Object = Nothing, Optional Visible As Object = Nothing) As CommandBarControl
            For Each bar In bars
                Dim c = bar.FindControl(Type, Id, Tag, Visible, True)
                If c IsNot Nothing Then Return c
            Next
            Return Nothing
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return bars.GetEnumerator()
        End Function
    End Class

    Public Class CommandBar
        Public Property Name As String
        Public ReadOnly Property Controls As New CommandBarControls(Me)

        Public Sub New(name As String)
            Me.Name = name
        End Sub

        Public Function FindControl(Optional Type As Object = Nothing, Optional Id As Object = Nothing, Optional Tag As Object = Nothing, Optional Visible As Object = Nothing, Optional Recursive As Object = Nothing) As CommandBarControl
            For Each c As CommandBarControl In Controls
                If (Type Is Nothing OrElse CInt(Type) = c.Type) AndAlso (Id Is Nothing OrElse CInt(Id) = c.Id) AndAlso
                   (Tag Is Nothing OrElse CStr(Tag) = c.Tag) AndAlso (Visible Is Nothing OrElse Not CBool(Visible) OrElse c.Visible) Then Return c
            Next
            Return Nothing
        End Function
    End Class

    Public Class CommandBarControls
        Implements IEnumerable
        Private ReadOnly items As New List(Of CommandBarControl)
        Private ReadOnly owner As CommandBar

        Friend Sub New(owner As CommandBar)
            Me.owner = owner
        End Sub

        Default Public ReadOnly Property Item(Index As Object) As CommandBarControl
            Get
                If TypeOf Index Is String Then Return items.Find(Function(c) c.Caption = CStr(Index))
                Return items(CInt(Index) - 1)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return items.Count
            End Get
        End Property

        Public Function Add(Optional Type As Object = Nothing, Optional Id As Object = Nothing, Optional Parameter As Object = Nothing, Optional Before As Object = Nothing, Optional Temporary As Object = Nothing) As CommandBarControl
            Dim kind = If(Type Is Nothing, MsoControlType.msoControlButton, CType(CInt(Type), MsoControlType))
            Dim c As CommandBarControl = New CommandBarButton()
            c.Type = kind
            If Id IsNot Nothing Then c.Id = CInt(Id)
            c.Parent = owner
            If Before Is Nothing OrElse CInt(Before) > items.Count Then items.Add(c) Else items.Insert(Math.Max(0, CInt(Before) - 1), c)
            Return c
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return items.ToArray().GetEnumerator()
        End Function
    End Class

    Public Class CommandBarControl
        Public Property Caption As String = ""
        Public Property Tag As String = ""
        Public Property Visible As Boolean = True
        Public Property Enabled As Boolean = True
        Public Property Id As Integer = 1
        Public Property Type As MsoControlType
        Public Property Parent As CommandBar

        ' Runs the control's command: a button raises its Click.
        Public Overridable Sub Execute()
        End Sub
    End Class

    Public Class CommandBarButton
        Inherits CommandBarControl
        Public Property Style As MsoButtonStyle
        Public Event Click As _CommandBarButtonEvents_ClickEventHandler

        Public Overrides Sub Execute()
            Dim cancel As Boolean = False
            RaiseEvent Click(Me, cancel)
        End Sub
    End Class
End Namespace
