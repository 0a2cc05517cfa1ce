' Lets the user reorder the path strings in List1 with move-up and move-down buttons, ascending
' and descending sort buttons, and drag-and-drop inside the list. Items are owner-drawn at a
' DPI-scaled height, and the horizontal scroll extent follows the widest item measured so far. A
' drag runs in three steps: MouseDown saves the selected indices in dragIndices, MouseMove starts
' the drag with that list as its data, and DragDrop moves those items and selects them again. A
' tooltip shows the selected entry's file name and its parent path.
Namespace EXCEL必备工具箱
Public Class PdfToolsForm
    ''' <summary>
    ''' Only Command3 changes this flag in the code here, setting it to False before it closes the
    ''' form.
    ''' </summary>
    Public IsSelectionDirty As Boolean
    ''' <summary>
    ''' Width in pixels of the widest item text measured so far. It only grows, so the scroll extent
    ''' never shrinks after an item is removed.
    ''' </summary>
    Private maxItemWidth As Integer
    Private mouseDownPoint As Point
    ''' <summary>
    ''' Snapshot of the selected indices taken at MouseDown. Nothing means a drag must not start.
    ''' </summary>
    Private dragIndices As List(Of Integer)

    Private Sub InitializeLayout(sender As Object, e As EventArgs)
        Try
            Me.Icon = ExcelExport.AddinGlobals.GetFormIcon(Me)
            ArrangeControls(Me, Nothing)
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub Command1_Click(sender As Object, e As EventArgs) Handles Command1.Click
        Try
            ' SelectedIndex is the first selected item. At 0 the block is already at the top, so
            ' nothing moves.
            Dim firstIndex As Integer = List1.SelectedIndex
            If firstIndex > 0 Then
                Dim indices(List1.SelectedIndices.Count - 1) As Integer
                List1.SelectedIndices.CopyTo(indices, 0)
                Dim items(List1.SelectedItems.Count - 1) As String
                List1.SelectedItems.CopyTo(items, 0)
                ' Items are removed from the highest index down so the lower indices stay valid.
                ' Inserting in reverse at firstIndex-1 then puts them back in their old order.
                ' Example: "c" at 2 and "e" at 4 become a block at 1 and 2.
                For i As Integer = UBound(indices) To 0 Step -1
                    List1.Items.RemoveAt(indices(i))
                Next
                For j As Integer = UBound(items) To 0 Step -1
                    List1.Items.Insert(firstIndex - 1, items(j))
                Next
                For k As Integer = 0 To items.Count - 1
                    List1.SetSelected(firstIndex + k - 1, True)
                Next
                List1.Focus()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Command2_Click(sender As Object, e As EventArgs) Handles Command2.Click
        Dim lastIndex As Integer
        Try
            If List1.SelectedIndex < 0 Then
                Exit Sub
            End If
            ' Highest selected index. If it is the last item, the block cannot move down.
            lastIndex = List1.SelectedIndices(List1.SelectedIndices.Count - 1)
            If lastIndex = List1.Items.Count - 1 Then
                Exit Sub
            End If
            Try
                Dim indices(List1.SelectedIndices.Count - 1) As Integer
                List1.SelectedIndices.CopyTo(indices, 0)
                Dim items(List1.SelectedItems.Count - 1) As String
                List1.SelectedItems.CopyTo(items, 0)
                ' The copies are inserted before anything is removed, at lastIndex+2, just after
                ' the item below the block. All the original indices are lower, so removing them
                ' afterwards is unaffected. Example: a,b,c,d with b and c selected (lastIndex 2)
                ' gives a,b,c,d,b,c and then a,d,b,c.
                For i As Integer = UBound(items) To 0 Step -1
                    List1.Items.Insert(lastIndex + 2, items(i))
                Next
                For j As Integer = UBound(indices) To 0 Step -1
                    List1.Items.RemoveAt(indices(j))
                Next
                ' Selects the block that now ends at lastIndex+1, counting back one row per moved
                ' item.
                For k As Integer = 0 To items.Count - 1
                    List1.SetSelected(lastIndex + 1 - k, True)
                Next
                List1.Focus()
            Catch ex As Exception
            End Try
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Command3_Click(sender As Object, e As EventArgs) Handles Command3.Click
        IsSelectionDirty = False
        Me.Close()
    End Sub

    Private Sub Command4_Click(sender As Object, e As EventArgs) Handles Command4.Click
        Me.Close()
    End Sub

    Private Sub List1_MeasureItem(sender As Object, e As MeasureItemEventArgs) Handles List1.MeasureItem
        Try
            Dim dpi As Double
            ' Scale factor from the form's horizontal DPI, where 96 DPI gives 1.0.
            Using g As Graphics = Graphics.FromHwnd(Me.Handle)
                dpi = g.DpiX / 96.0F
            End Using
            e.ItemHeight = CInt(25 * dpi)
            ' Four trailing spaces are measured as well, which leaves a margin after the longest
            ' text.
            Dim textSize As Size = TextRenderer.MeasureText(CStr(List1.Items(e.Index)) & Space(4), List1.Font)
            If textSize.Width > maxItemWidth Then
                maxItemWidth = textSize.Width
            End If
            ' The scroll extent is the widest text plus a 10-pixel gap scaled by DPI.
            List1.HorizontalExtent = CInt(maxItemWidth + 10 * dpi)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub List1_DrawItem(sender As Object, e As DrawItemEventArgs) Handles List1.DrawItem
        Try
            ' The background and focus rectangle are drawn even for index -1, which the ListBox
            ' uses when it is empty.
            e.DrawBackground()
            e.DrawFocusRectangle()
            If e.Index < 0 Then
                Exit Sub
            End If
            ' Centres the text vertically. Example: a 25-pixel row with a 15-pixel font gives an
            ' offset of 5.
            Dim offset As Double = (e.Bounds.Height - e.Font.Height) / 2
            Dim textRect As New RectangleF(e.Bounds.X, CSng(e.Bounds.Y + offset), e.Bounds.Width, e.Font.Height)
            e.Graphics.DrawString(CStr(sender.Items(e.Index)), e.Font, Brushes.Black, textRect)
        Catch ex As Exception
            ExcelExport.AddinGlobals.ReportError()
        End Try
    End Sub

    Private Sub SortButton_Click(sender As Object, e As EventArgs) Handles btnSX.Click, btnJX.Click
        Try
            If List1.Items.Count = 0 Then
                Exit Sub
            End If
            Dim ascending As Boolean = True
            ' The btnJX button sorts in descending order, and the other button sorts in ascending
            ' order.
            If btnJX.Equals(sender) Then
                ascending = False
            End If
            ' The items are sorted as a string array, then the list is cleared and refilled in the
            ' new order.
            Dim items(List1.Items.Count - 1) As String
            List1.Items.CopyTo(items, 0)
            Validation.ExcelHelper.SortStrings(items, ascending, False)
            List1.Items.Clear()
            List1.Items.AddRange(items)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub List1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles List1.SelectedIndexChanged
        Dim tipText As String
        Try
            If List1.Items.Count < 1 Then
                Exit Sub
            End If
            Dim index As Integer = List1.SelectedIndex
            If index < 0 Then
                Exit Sub
            End If
            tipText = List1.Items(index).ToString()
            ' The tooltip is built from two resource strings, the file name, and the parent path
            ' of the selected entry.
            tipText = ResourceStrings.StringTable.GetString(91316) & IO.Path.GetFileName(tipText) & ResourceStrings.StringTable.GetString(91328) & ExcelExport.AddinGlobals.GetParentPath(tipText)
            ' The tooltip is only reset when its text changes, so reselecting the same item leaves
            ' it alone.
            If ToolTip1.GetToolTip(List1) <> tipText Then
                ToolTip1.RemoveAll()
                ToolTip1.SetToolTip(List1, tipText)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub List1_MouseDown(sender As Object, e As MouseEventArgs) Handles List1.MouseDown
        Try
            If List1.Items.Count = 0 Then
                Exit Sub
            End If
            If e.Button = MouseButtons.Left Then
                ' A left click on empty space clears dragIndices, which stops MouseMove from
                ' starting a drag.
                Dim index As Integer = List1.IndexFromPoint(e.X, e.Y)
                If index < 0 Then
                    dragIndices = Nothing
                    Exit Sub
                End If
                mouseDownPoint = e.Location
                dragIndices = New List(Of Integer)
                For Each selected As Integer In List1.SelectedIndices
                    dragIndices.Add(selected)
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub List1_MouseMove(sender As Object, e As MouseEventArgs) Handles List1.MouseMove
        Try
            If e.Button = MouseButtons.Left Then
                If dragIndices Is Nothing Then
                    Exit Sub
                End If
                ' The drag starts once the pointer has moved more than half the system drag size
                ' on either axis. Example: a 4x4 drag size needs more than 2 pixels.
                If Math.Abs(e.X - mouseDownPoint.X) > SystemInformation.DragSize.Width / 2 OrElse Math.Abs(e.Y - mouseDownPoint.Y) > SystemInformation.DragSize.Height / 2 Then
                    List1.DoDragDrop(dragIndices, DragDropEffects.Move)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub List1_DragOver(sender As Object, e As DragEventArgs) Handles List1.DragOver
        Try
            ' Only drag data of type List(Of Integer) is accepted, which is what MouseMove sends.
            ' Anything else shows no drop effect.
            If e.Data.GetDataPresent(GetType(List(Of Integer))) Then
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.None
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub List1_DragDrop(sender As Object, e As DragEventArgs) Handles List1.DragDrop
        Try
            If e.Data.GetDataPresent(GetType(List(Of Integer))) Then
                ' Drag coordinates are in screen space and must be turned into list client
                ' coordinates first.
                Dim dropPoint As Point = List1.PointToClient(New Point(e.X, e.Y))
                Dim targetIndex As Integer = List1.IndexFromPoint(dropPoint)
                ' A drop below the last item's rectangle, or anywhere outside the client area,
                ' sets the target to -1, which means append to the end.
                If targetIndex >= 0 AndAlso targetIndex = List1.Items.Count - 1 Then
                    Dim itemRect As Rectangle = List1.GetItemRectangle(targetIndex)
                    If dropPoint.Y > itemRect.Bottom Then
                        targetIndex = -1
                    End If
                ElseIf List1.Items.Count = 0 OrElse dropPoint.Y < 0 OrElse dropPoint.Y > List1.ClientSize.Height Then
                    targetIndex = -1
                End If
                Dim indices As List(Of Integer) = CType(e.Data.GetData(GetType(List(Of Integer))), List(Of Integer))
                If indices Is Nothing Then
                    Exit Sub
                End If
                If indices.Count = 0 Then
                    Exit Sub
                End If
                ' The items are collected before the indices are sorted, so they keep the order in
                ' which MouseDown recorded them.
                Dim movedItems As New List(Of Object)
                For Each index As Integer In indices
                    movedItems.Add(List1.Items(index))
                Next
                ' IntComparer sorts the indices in descending order, so each RemoveAt leaves the
                ' remaining lower indices valid.
                indices.Sort(New IntComparer())
                For Each index As Integer In indices
                    List1.Items.RemoveAt(index)
                Next
                ' The target is lowered by one for each removed item that sat above it. Example:
                ' a..f with b and c dropped on e (4) gives 4-2=2, so the result is a,d,b,c,e,f and
                ' the items land just before the target.
                Dim insertIndex As Integer = targetIndex
                For Each index As Integer In indices
                    If index < targetIndex Then
                        insertIndex -= 1
                    End If
                Next
                ' An insertion point past the end, or a target of -1, falls back to appending.
                If insertIndex < List1.Items.Count AndAlso targetIndex <> -1 Then
                    For i As Integer = 0 To movedItems.Count - 1
                        List1.Items.Insert(insertIndex + i, movedItems(i))
                    Next
                Else
                    For Each item As Object In movedItems
                        List1.Items.Add(item)
                    Next
                End If
                List1.ClearSelected()
                ' For an append, the moved block starts at Count minus the number of items moved.
                If insertIndex = -1 Then
                    insertIndex = List1.Items.Count - movedItems.Count
                End If
                For j As Integer = 0 To movedItems.Count - 1
                    List1.SetSelected(insertIndex + j, True)
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ArrangeControls(sender As Object, e As EventArgs)
        Try
            Dim dpi As Double
            Using g As Graphics = Graphics.FromHwnd(Me.Handle)
                dpi = g.DpiX / 96.0F
            End Using
            ' The list and the panel both fill the client height. The list takes the width left
            ' after the panel and a 10-pixel gap scaled by DPI, and the panel sits to the right of
            ' that gap.
            List1.Height = Me.ClientSize.Height
            Panel1.Height = Me.ClientSize.Height
            List1.Width = CInt(Me.ClientSize.Width - Panel1.Width - 10 * dpi)
            Panel1.Location = New Point(CInt(List1.Width + 10 * dpi), 0)
            ' Runs the item measurement again so the scroll extent is updated after the resize.
            List1_MeasureItem(Me, e)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reverses the normal integer order, giving a descending sort, for DragDrop's removal loop.
    ''' </summary>
    Private Class IntComparer
        Implements IComparer(Of Integer)

        Public Function Compare(x As Integer, y As Integer) As Integer Implements IComparer(Of Integer).Compare
            Return y.CompareTo(x)
        End Function
    End Class

End Class

End Namespace
