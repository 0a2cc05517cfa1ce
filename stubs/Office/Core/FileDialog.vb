' Stand-in for the Office core file dialog (Microsoft.Office.Core.FileDialog): shown through WinForms'
' open dialog (the add-in asks only for files).
Namespace Microsoft.Office.Core
    Public Class FileDialog
        Public Property Title As String = ""
        Public Property InitialFileName As String = ""
        Public Property AllowMultiSelect As Boolean
        Public ReadOnly Property Filters As New FileDialogFilters
        Public ReadOnly Property SelectedItems As New FileDialogSelectedItems

        ' Returns -1 when the user picks something, 0 when cancelled (as Office does).
        Public Function Show() As Integer
            SelectedItems.Items.Clear()
            Using d As New OpenFileDialog With {.Multiselect = AllowMultiSelect}
                d.Title = Title
                If InitialFileName <> "" Then
                    If Global.System.IO.Directory.Exists(InitialFileName) Then d.InitialDirectory = InitialFileName Else d.FileName = Global.System.IO.Path.GetFileName(InitialFileName) : d.InitialDirectory = Global.System.IO.Path.GetDirectoryName(InitialFileName)
                End If
                If Filters.Items.Count > 0 Then d.Filter = String.Join("|", Filters.Items.Select(Function(f) f.Description & "|" & f.Extensions))
                If d.ShowDialog() <> DialogResult.OK Then Return 0
                SelectedItems.Items.AddRange(d.FileNames)
            End Using
            Return -1
        End Function
    End Class

    Public Class FileDialogFilter
        Public Property Description As String
        Public Property Extensions As String
    End Class

    Public Class FileDialogFilters
        Friend ReadOnly Items As New List(Of FileDialogFilter)

        Public Function Add(Description As String, Extensions As String, Optional Position As Object = Nothing) As FileDialogFilter
            Dim f As New FileDialogFilter With {.Description = Description, .Extensions = Extensions}
            If Position Is Nothing OrElse CInt(Position) > Items.Count Then Items.Add(f) Else Items.Insert(Math.Max(0, CInt(Position) - 1), f)
            Return f
        End Function
    End Class

    Public Class FileDialogSelectedItems
        Friend ReadOnly Items As New List(Of String)

        Default Public ReadOnly Property Item(Index As Integer) As String
            Get
                Return Items(Index - 1)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property
    End Class
End Namespace
