' Keeps a list box of file paths that the user fills by dragging files or a folder onto it and
' reorders by dragging its own items. A mouse-down on an item records its index in _selectedIndex
' and starts a move drag that carries the item text as a String. OnFilesDropped handles both kinds
' of drop: file-drop data adds matching files, and a String payload moves the current selection.
' The clear handler empties the list, and each handler passes exceptions to
' AppContext.AddinGlobals.ReportError.
Namespace EXCEL必备工具箱
Partial Class QrBarcodeForm
    Inherits System.Windows.Forms.Form

    Private Sub OnFilesDropped(sender As Object, e As DragEventArgs)
        Try
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                Dim files As String() = CType(e.Data.GetData(DataFormats.FileDrop), String())
                ' Only the first dropped path is tested. If it is a folder, the whole drop is
                ' replaced by that folder's top-level files, so any other dropped paths are
                ' ignored.
                If My.Computer.FileSystem.DirectoryExists(files(0)) Then
                    files = My.Computer.FileSystem.GetFiles(files(0), FileIO.SearchOption.SearchTopLevelOnly).ToArray()
                End If
                If files.Count() > 0 Then
                    For Each fileName As String In files
                        ' A path already in the list is skipped. The extension is lowercased
                        ' before it is matched against the five resource strings.
                        If Not PLlistbox1.Items.Contains(fileName) Then
                            If {StringResources.StringResources.GetString(27402), StringResources.StringResources.GetString(27414), StringResources.StringResources.GetString(27452), StringResources.StringResources.GetString(27428), StringResources.StringResources.GetString(27440)}.Contains(IO.Path.GetExtension(fileName).ToLower()) Then
                                PLlistbox1.Items.Add(fileName)
                            End If
                        End If
                    Next
                End If
            End If
            If e.Data.GetDataPresent(GetType(String)) Then
                Dim clientPoint As Point = PLlistbox1.PointToClient(New Point(e.X, e.Y))
                Dim targetIndex As Integer = PLlistbox1.IndexFromPoint(clientPoint.X, clientPoint.Y)
                ' Dropping back onto the item where the drag began leaves the list unchanged.
                If _selectedIndex = targetIndex Then
                    Return
                End If
                If PLlistbox1.SelectedIndices.Count > 1 Then
                    If PLlistbox1.SelectedIndices.Contains(targetIndex) Then
                        Return
                    End If
                End If
                If targetIndex >= 0 Then
                    Dim indices(PLlistbox1.SelectedIndices.Count - 1) As Integer
                    Dim selectedTexts(PLlistbox1.SelectedItems.Count - 1) As String
                    PLlistbox1.SelectedIndices.CopyTo(indices, 0)
                    PLlistbox1.SelectedItems.CopyTo(selectedTexts, 0)
                    ' Indices are removed from highest to lowest so that each removal does not
                    ' shift the positions still waiting to be removed.
                    For i As Integer = UBound(indices) To 0 Step -1
                        PLlistbox1.Items.RemoveAt(indices(i))
                    Next
                    ' The target is clamped because the list has shrunk. For example, with
                    ' A,B,C,D,E, selecting B and C and dropping on E (4) leaves A,D,E. The target
                    ' becomes Min(4,3)=3, and the reversed inserts give A,D,E,B,C with indices 3
                    ' and 4 selected.
                    targetIndex = Math.Min(targetIndex, PLlistbox1.Items.Count)
                    For i As Integer = UBound(selectedTexts) To 0 Step -1
                        PLlistbox1.Items.Insert(targetIndex, selectedTexts(i))
                    Next
                    For i As Integer = 0 To selectedTexts.Count() - 1
                        PLlistbox1.SetSelected(targetIndex + i, True)
                    Next
                    PLlistbox1.Refresh()
                Else
                    ' A drop below the last item returns -1 from IndexFromPoint. Only a point
                    ' below that item's rectangle moves the selection to the end; other misses do
                    ' nothing.
                    Dim lastRectangle As Rectangle = PLlistbox1.GetItemRectangle(PLlistbox1.Items.Count - 1)
                    If clientPoint.Y > lastRectangle.Bottom Then
                        targetIndex = PLlistbox1.Items.Count - 1
                        Dim indices(PLlistbox1.SelectedIndices.Count - 1) As Integer
                        Dim selectedTexts(PLlistbox1.SelectedItems.Count - 1) As String
                        PLlistbox1.SelectedIndices.CopyTo(indices, 0)
                        PLlistbox1.SelectedItems.CopyTo(selectedTexts, 0)
                        If targetIndex = PLlistbox1.Items.Count - 1 Then
                            ' The copies are appended before the originals are removed, and the
                            ' originals sit earlier, so the copies end up last. For example,
                            ' A,B,C,D with B selected becomes A,B,C,D,B and then A,C,D,B.
                            For i As Integer = 0 To UBound(selectedTexts)
                                PLlistbox1.Items.Add(selectedTexts(i))
                            Next
                        Else
                            For i As Integer = UBound(selectedTexts) To 0 Step -1
                                PLlistbox1.Items.Insert(targetIndex + 1, selectedTexts(i))
                            Next
                        End If
                        For i As Integer = UBound(indices) To 0 Step -1
                            PLlistbox1.Items.RemoveAt(indices(i))
                        Next
                        ' The item count is unchanged by the add-then-remove, so targetIndex is
                        ' still the last index, and counting down selects the moved items at the
                        ' end.
                        For i As Integer = 0 To selectedTexts.Count() - 1
                            PLlistbox1.SetSelected(targetIndex - i, True)
                        Next
                        PLlistbox1.Refresh()
                    End If
                End If
            End If
        Catch ex As Exception
            AppContext.AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub OnClearClicked(sender As Object, e As EventArgs)
        Try
            PLlistbox1.Items.Clear()
        Catch ex As Exception
            AppContext.AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub OnListMouseDown(sender As Object, e As MouseEventArgs)
        Try
            If PLlistbox1.Items.Count = 0 Then
                Return
            End If
            ' A right-button press returns without starting a drag.
            If e.Button = MouseButtons.Right Then
                Return
            End If
            Dim index As Integer = PLlistbox1.IndexFromPoint(e.X, e.Y)
            If index >= 0 Then
                Dim itemText As String = CStr(PLlistbox1.Items(index))
                ' This index is what OnFilesDropped compares against the drop target to ignore a
                ' drop onto the same item.
                _selectedIndex = index
                PLlistbox1.DoDragDrop(itemText, DragDropEffects.Move)
            End If
        Catch ex As Exception
            AppContext.AddinGlobals.ReportError()
        End Try
    End Sub
End Class
End Namespace
