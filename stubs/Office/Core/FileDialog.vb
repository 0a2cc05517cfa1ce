' Stand-in for the Office core file dialog (Microsoft.Office.Core.FileDialog): shown through WinForms'
' open and folder dialogs.
Namespace Microsoft.Office.Core
    Public Class FileDialog
        Public ReadOnly Property DialogType As MsoFileDialogType
        Public Property Title As String = ""
        Public Property InitialFileName As String = ""
        Public Property AllowMultiSelect As Boolean
        Public Property ButtonName As String = ""
        Public Property FilterIndex As Integer = 1
        Public ReadOnly Property Filters As New FileDialogFilters
        Public ReadOnly Property SelectedItems As New FileDialogSelectedItems

        Public Sub New(type As MsoFileDialogType)
            DialogType = type
        End Sub

        ' Returns -1 when the user picks something, 0 when cancelled (as Office does).
        Public Function Show() As Integer
            SelectedItems.Items.Clear()
            If DialogType = MsoFileDialogType.msoFileDialogFolderPicker Then
                Using d As New FolderBrowserDialog With {.Description = Title, .SelectedPath = InitialFileName}
                    If d.ShowDialog() <> DialogResult.OK Then Return 0
                    SelectedItems.Items.Add(d.SelectedPath)
                End Using
                Return -1
            End If
            Dim d2 As Global.System.Windows.Forms.FileDialog
            If DialogType = MsoFileDialogType.msoFileDialogSaveAs Then d2 = New SaveFileDialog() Else d2 = New OpenFileDialog() With {.Multiselect = AllowMultiSelect}
            Using d2
                d2.Title = Title
                If InitialFileName <> "" Then
                    If Global.System.IO.Directory.Exists(InitialFileName) Then d2.InitialDirectory = InitialFileName Else d2.FileName = Global.System.IO.Path.GetFileName(InitialFileName) : d2.InitialDirectory = Global.System.IO.Path.GetDirectoryName(InitialFileName)
                End If
                If Filters.Count > 0 Then
                    d2.Filter = String.Join("|", Filters.Items.Select(Function(f) f.Description & "|" & f.Extensions))
                    d2.FilterIndex = FilterIndex
                End If
                If d2.ShowDialog() <> DialogResult.OK Then Return 0
                SelectedItems.Items.AddRange(d2.FileNames)
            End Using
            Return -1
        End Function

        Public Sub Execute()
        End Sub
    End Class

    Public Class FileDialogFilter
        Public Property Description As String
        Public Property Extensions As String
    End Class

    Public Class FileDialogFilters
        Implements IEnumerable
        Friend ReadOnly Items As New List(Of FileDialogFilter)

        Default Public ReadOnly Property Item(Index As Integer) As FileDialogFilter
            Get
                Return Items(Index - 1)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public Function Add(Description As String, Extensions As String, Optional Position As Object = Nothing) As FileDialogFilter
            Dim f As New FileDialogFilter With {.Description = Description, .Extensions = Extensions}
            If Position Is Nothing OrElse CInt(Position) > Items.Count Then Items.Add(f) Else Items.Insert(Math.Max(0, CInt(Position) - 1), f)
            Return f
        End Function

        Public Sub Clear()
            Items.Clear()
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.GetEnumerator()
        End Function
    End Class

    Public Class FileDialogSelectedItems
        Implements IEnumerable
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

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.GetEnumerator()
        End Function
    End Class
End Namespace
