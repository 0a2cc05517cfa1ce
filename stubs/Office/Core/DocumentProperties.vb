' Stand-in for the Office core document properties (Microsoft.Office.Core.DocumentProperties/DocumentProperty):
' a workbook's custom properties held in memory.
Namespace Microsoft.Office.Core
    Public Class DocumentProperties
        Implements IEnumerable
        Private ReadOnly items As New List(Of DocumentProperty)

        Default Public ReadOnly Property Item(Index As Object) As DocumentProperty
            Get
                If TypeOf Index Is String Then
                    Dim p = items.Find(Function(x) String.Equals(x.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
                    If p Is Nothing Then Throw New ArgumentException("No document property named " & CStr(Index))
                    Return p
                End If
                Return items(CInt(Index) - 1)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return items.Count
            End Get
        End Property

        Public Function Add(Name As String, LinkToContent As Boolean, Optional Type As Object = Nothing, Optional Value As Object = Nothing, Optional LinkSource As Object = Nothing) As DocumentProperty
            If items.Exists(Function(x) String.Equals(x.Name, Name, StringComparison.OrdinalIgnoreCase)) Then Throw New ArgumentException("Document property exists: " & Name)
            Dim p As New DocumentProperty(Me) With {.Name = Name, .Value = Value}
            items.Add(p)
            Return p
        End Function

        Friend Sub Remove(p As DocumentProperty)
            items.Remove(p)
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return items.ToArray().GetEnumerator()
        End Function
    End Class

    Public Class DocumentProperty
        Private ReadOnly owner As DocumentProperties
        Public Property Name As String
        Public Property Value As Object

        Friend Sub New(owner As DocumentProperties)
            Me.owner = owner
        End Sub

        Public Sub Delete()
            owner.Remove(Me)
        End Sub
    End Class
End Namespace
